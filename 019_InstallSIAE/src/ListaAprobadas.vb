' Wraps the embedded ListaAprobadas.rpt layout as a typed Crystal Reports document, and adds a
' component that supplies new instances to the report cache. ListaAprobadas exposes five sections
' and five parameter fields through properties that read the base collections by fixed position.
' CachedListaAprobadas answers ICachedReport with constant settings, and constructs a fresh
' ListaAprobadas, sited like itself, whenever CreateReport is called.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions


''' <summary>
''' Holds no state of its own. The resource-name properties fix which embedded layout the base class
''' uses, and their setters discard assigned values.
''' </summary>
Public Class ListaAprobadas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "ListaAprobadas.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified manifest name of the embedded .rpt; it must track the actual
            ' resource name or the layout cannot be found.
            Return "Install_SIAE.ListaAprobadas.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Sections are read by position 0 to 4 (report header, page header, detail, report footer and
    ''' page footer by name), so reordering sections in the layout changes what each property
    ''' returns. The attributes hide it from the property grid and from designer serialization.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 4 is the last position read, so the layout needs at least five sections.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    ''' <summary>
    ''' Parameter accessors read DataDefinition.ParameterFields at positions 0 to 4, so the layout
    ''' must declare these five parameters in this exact order. Each returns the IParameterField
    ''' object itself rather than a value.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_clave_unica() As CrystalDecisions.Shared.IParameterField
        Get
            ' Example: Parameter_clave_unica is position 0. If a new parameter were inserted ahead
            ' of it in the layout, this property would return that new field instead.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_clave_ciclo_escolar() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_periodo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_clave_carrera() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_clave_plan_estudios() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 4 is the last parameter read; a layout with only four parameters makes this
            ' accessor fail.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class


    ''' <summary>
    ''' Cache companion with no fields; every ICachedReport property returns a constant and ignores
    ''' assignment.
    ''' </summary>
    <ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
    Public Class CachedListaAprobadas
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New
    End Sub

    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' True regardless of assignment, so the cache is always told this report may be
            ' cached.
            Return true
        End Get
        Set (Value As Boolean)
            ' Do nothing
        End Set
    End Property

    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set (Value As Boolean)
            ' Do nothing
        End Set
    End Property

    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set (Value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns a new ListaAprobadas on every call, so parameter values set on one returned report
    ''' never reach another.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As ListaAprobadas = new ListaAprobadas()
        ' Copies this component's Site, which may be Nothing if no container has sited it.
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Always Nothing; the request argument is never read, so the key does not vary between
    ''' requests.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

End Class
