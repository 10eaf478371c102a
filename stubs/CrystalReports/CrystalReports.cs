// Stand-in for the Crystal Reports runtime for Visual Studio (CrystalDecisions.CrystalReports.Engine,
// CrystalDecisions.Shared, CrystalDecisions.ReportSource), a Windows-only report engine that 019's
// typed report classes and their Cached* wrappers derive from. It keeps what those classes call: the
// report's sections and parameter fields by position, each parameter's current values as the caller
// sets them, and the cached-report contract. It renders nothing and does not read the .rpt layout
// named by FullResourceName (the layouts are absent), so sections and parameter fields exist as far
// as the report's accessors reach.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        public ReportDefinition ReportDefinition { get; } = new ReportDefinition();
        public DataDefinition DataDefinition { get; } = new DataDefinition();
    }

    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; }
    }

    public class ReportDefinition
    {
        public Sections Sections { get; } = new Sections();
    }

    public class Section
    {
    }

    public class Sections
    {
        private readonly List<Section> _sections = new List<Section>();

        public Section this[int index]
        {
            get
            {
                while (_sections.Count <= index) _sections.Add(new Section());
                return _sections[index];
            }
        }
    }

    public class DataDefinition
    {
        public ParameterFieldDefinitions ParameterFields { get; } = new ParameterFieldDefinitions();
    }

    public class ParameterFieldDefinitions
    {
        private readonly List<ParameterFieldDefinition> _campos = new List<ParameterFieldDefinition>();

        public ParameterFieldDefinition this[int index]
        {
            get
            {
                while (_campos.Count <= index) _campos.Add(new ParameterFieldDefinition());
                return _campos[index];
            }
        }
    }

    public class ParameterFieldDefinition : IParameterField
    {
        public ParameterValues CurrentValues { get; } = new ParameterValues();
    }
}

namespace CrystalDecisions.Shared
{
    public interface IParameterField
    {
        ParameterValues CurrentValues { get; }
    }

    public abstract class ParameterValue
    {
    }

    public class ParameterDiscreteValue : ParameterValue
    {
        public object Value { get; set; }
    }

    public class ParameterValues : Collection<ParameterValue>
    {
        public void AddValue(object value)
        {
            Add(new ParameterDiscreteValue { Value = value });
        }
    }

    // Named only as the type whose assembly holds the toolbox bitmap of the Cached* wrappers.
    public class ExportOptions
    {
    }

    public class RequestContext
    {
    }
}

namespace CrystalDecisions.ReportSource
{
    using CrystalDecisions.CrystalReports.Engine;

    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        ReportDocument CreateReport();
        string GetCustomizedCacheKey(RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(6);
    }
}
