namespace AlumnoInscritoYHorario {
    using System;
    using System.Data;
    using System.Diagnostics;
    using System.ComponentModel;
    using System.Xml.Serialization;
    using System.CodeDom.Compiler;
    using System.ComponentModel.Design;
    
    public partial class escolarDataSet : DataSet {
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void UltimoSemestreInscritoRowChangeEventHandler(object sender, UltimoSemestreInscritoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void KardexRowChangeEventHandler(object sender, KardexRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void AutoridadesRowChangeEventHandler(object sender, AutoridadesRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void FacuRowChangeEventHandler(object sender, FacuRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void PlanesEstudiosRowChangeEventHandler(object sender, PlanesEstudiosRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void PromedioGeneralRowChangeEventHandler(object sender, PromedioGeneralRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void CicloEscolarActualRowChangeEventHandler(object sender, CicloEscolarActualRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void CalificacionesPosSemestreRowChangeEventHandler(object sender, CalificacionesPosSemestreRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void CiclosEscolaresRowChangeEventHandler(object sender, CiclosEscolaresRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void DatosDelAlumnoRowChangeEventHandler(object sender, DatosDelAlumnoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void FotoRowChangeEventHandler(object sender, FotoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void HorarioDelAlumnoRowChangeEventHandler(object sender, HorarioDelAlumnoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void ImprimeConstanciasRowChangeEventHandler(object sender, ImprimeConstanciasRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void InscritasPorSemestreRowChangeEventHandler(object sender, InscritasPorSemestreRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void NivelActualRowChangeEventHandler(object sender, NivelActualRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void ObtenFechaIngresoAlumnoRowChangeEventHandler(object sender, ObtenFechaIngresoAlumnoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void SemestreAprobadoRowChangeEventHandler(object sender, SemestreAprobadoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void TodosLosCiclosEscolaresDelAlumnoRowChangeEventHandler(object sender, TodosLosCiclosEscolaresDelAlumnoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void UltimoExamenYCicloCursadoRowChangeEventHandler(object sender, UltimoExamenYCicloCursadoRowChangeEvent e);

        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public delegate void UltimoSemestreCursadoCompletoRowChangeEventHandler(object sender, UltimoSemestreCursadoCompletoRowChangeEvent e);
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class UltimoSemestreInscritoRowChangeEvent : EventArgs {
            
            private UltimoSemestreInscritoRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public UltimoSemestreInscritoRowChangeEvent(UltimoSemestreInscritoRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public UltimoSemestreInscritoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class KardexRowChangeEvent : EventArgs {
            
            private KardexRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public KardexRowChangeEvent(KardexRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public KardexRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class AutoridadesRowChangeEvent : EventArgs {
            
            private AutoridadesRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public AutoridadesRowChangeEvent(AutoridadesRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public AutoridadesRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class FacuRowChangeEvent : EventArgs {
            
            private FacuRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public FacuRowChangeEvent(FacuRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public FacuRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class PlanesEstudiosRowChangeEvent : EventArgs {
            
            private PlanesEstudiosRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public PlanesEstudiosRowChangeEvent(PlanesEstudiosRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public PlanesEstudiosRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class PromedioGeneralRowChangeEvent : EventArgs {
            
            private PromedioGeneralRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public PromedioGeneralRowChangeEvent(PromedioGeneralRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public PromedioGeneralRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class CicloEscolarActualRowChangeEvent : EventArgs {
            
            private CicloEscolarActualRow eventRow;
            
            private DataRowAction eventAction;
            
            [DebuggerNonUserCode()]
            public CicloEscolarActualRowChangeEvent(CicloEscolarActualRow row, DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [DebuggerNonUserCode()]
            public CicloEscolarActualRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [DebuggerNonUserCode()]
            public DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
    }
}
