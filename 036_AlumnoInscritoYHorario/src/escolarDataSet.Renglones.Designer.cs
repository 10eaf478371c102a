// The typed data set's row classes, ImprimeConstancias' column fields and events, and the row-change
// event classes from CalificacionesPosSemestre on. The data set body is in escolarDataSet.Designer.cs, and
// the delegates and the first seven row-change event classes are in escolarDataSet.EventosRenglon.Designer.cs.
namespace AlumnoInscritoYHorario {
    
    public partial class escolarDataSet : global::System.Data.DataSet {
        
        public partial class ImprimeConstanciasDataTable {
            
            private global::System.Data.DataColumn columnid;
            
            private global::System.Data.DataColumn columnencabezado1;
            
            private global::System.Data.DataColumn columnencabezado2;
            
            private global::System.Data.DataColumn columnencabezado3;
            
            private global::System.Data.DataColumn columnencabezado4;
            
            private global::System.Data.DataColumn columnencabezado5;
            
            private global::System.Data.DataColumn columnencabezado6;
            
            private global::System.Data.DataColumn columnencabezado7;
            
            private global::System.Data.DataColumn columnencabezado8;
            
            private global::System.Data.DataColumn columnmaterias1;
            
            private global::System.Data.DataColumn columnmaterias2;
            
            private global::System.Data.DataColumn columnmaterias3;
            
            private global::System.Data.DataColumn columnmaterias4;
            
            private global::System.Data.DataColumn columnmaterias5;
            
            private global::System.Data.DataColumn columnmaterias6;
            
            private global::System.Data.DataColumn columnmaterias7;
            
            private global::System.Data.DataColumn columnmaterias8;
            
            private global::System.Data.DataColumn columnresumen1;
            
            private global::System.Data.DataColumn columnresumen2;
            
            private global::System.Data.DataColumn columnresumen3;
            
            private global::System.Data.DataColumn columnresumen4;
            
            private global::System.Data.DataColumn columnresumen5;
            
            private global::System.Data.DataColumn columnresumen6;
            
            private global::System.Data.DataColumn columnresumen7;
            
            private global::System.Data.DataColumn columnresumen8;
            
            private global::System.Data.DataColumn columnautoridades1;
            
            private global::System.Data.DataColumn columnautoridades2;
            
            private global::System.Data.DataColumn columnautoridades3;
            
            private global::System.Data.DataColumn columnautoridades4;
            
            private global::System.Data.DataColumn columnautoridades5;
            
            private global::System.Data.DataColumn columnautoridades6;
            
            private global::System.Data.DataColumn columnautoridades7;
            
            private global::System.Data.DataColumn columnautoridades8;
            
            private global::System.Data.DataColumn columncomplementos1;
            
            private global::System.Data.DataColumn columncomplementos2;
            
            private global::System.Data.DataColumn columncomplementos3;
            
            private global::System.Data.DataColumn columncomplementos4;
            
            private global::System.Data.DataColumn columncomplementos5;
            
            private global::System.Data.DataColumn columncomplementos6;
            
            private global::System.Data.DataColumn columncomplementos7;
            
            private global::System.Data.DataColumn columncomplementos8;
            
            public event ImprimeConstanciasRowChangeEventHandler ImprimeConstanciasRowChanging;
            
            public event ImprimeConstanciasRowChangeEventHandler ImprimeConstanciasRowChanged;
            
            public event ImprimeConstanciasRowChangeEventHandler ImprimeConstanciasRowDeleting;
            
            public event ImprimeConstanciasRowChangeEventHandler ImprimeConstanciasRowDeleted;
        }
        
        public partial class UltimoSemestreInscritoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal UltimoSemestreInscritoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class KardexRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal KardexRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class AutoridadesRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal AutoridadesRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class FacuRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal FacuRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class PlanesEstudiosRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal PlanesEstudiosRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class PromedioGeneralRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal PromedioGeneralRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class CicloEscolarActualRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal CicloEscolarActualRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class CalificacionesPosSemestreRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal CalificacionesPosSemestreRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class CiclosEscolaresRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal CiclosEscolaresRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class DatosDelAlumnoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal DatosDelAlumnoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class FotoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal FotoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class HorarioDelAlumnoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal HorarioDelAlumnoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class ImprimeConstanciasRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ImprimeConstanciasRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class InscritasPorSemestreRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal InscritasPorSemestreRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class NivelActualRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal NivelActualRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class ObtenFechaIngresoAlumnoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ObtenFechaIngresoAlumnoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class SemestreAprobadoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal SemestreAprobadoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class TodosLosCiclosEscolaresDelAlumnoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal TodosLosCiclosEscolaresDelAlumnoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class UltimoExamenYCicloCursadoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal UltimoExamenYCicloCursadoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public partial class UltimoSemestreCursadoCompletoRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal UltimoSemestreCursadoCompletoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public class CalificacionesPosSemestreRowChangeEvent : global::System.EventArgs {
            
            private CalificacionesPosSemestreRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public CalificacionesPosSemestreRowChangeEvent(CalificacionesPosSemestreRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public CalificacionesPosSemestreRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class CiclosEscolaresRowChangeEvent : global::System.EventArgs {
            
            private CiclosEscolaresRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public CiclosEscolaresRowChangeEvent(CiclosEscolaresRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public CiclosEscolaresRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class DatosDelAlumnoRowChangeEvent : global::System.EventArgs {
            
            private DatosDelAlumnoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DatosDelAlumnoRowChangeEvent(DatosDelAlumnoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DatosDelAlumnoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class FotoRowChangeEvent : global::System.EventArgs {
            
            private FotoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public FotoRowChangeEvent(FotoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public FotoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class HorarioDelAlumnoRowChangeEvent : global::System.EventArgs {
            
            private HorarioDelAlumnoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDelAlumnoRowChangeEvent(HorarioDelAlumnoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDelAlumnoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class ImprimeConstanciasRowChangeEvent : global::System.EventArgs {
            
            private ImprimeConstanciasRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeConstanciasRowChangeEvent(ImprimeConstanciasRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeConstanciasRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class InscritasPorSemestreRowChangeEvent : global::System.EventArgs {
            
            private InscritasPorSemestreRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public InscritasPorSemestreRowChangeEvent(InscritasPorSemestreRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public InscritasPorSemestreRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class NivelActualRowChangeEvent : global::System.EventArgs {
            
            private NivelActualRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public NivelActualRowChangeEvent(NivelActualRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public NivelActualRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class ObtenFechaIngresoAlumnoRowChangeEvent : global::System.EventArgs {
            
            private ObtenFechaIngresoAlumnoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ObtenFechaIngresoAlumnoRowChangeEvent(ObtenFechaIngresoAlumnoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ObtenFechaIngresoAlumnoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class SemestreAprobadoRowChangeEvent : global::System.EventArgs {
            
            private SemestreAprobadoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public SemestreAprobadoRowChangeEvent(SemestreAprobadoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public SemestreAprobadoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class TodosLosCiclosEscolaresDelAlumnoRowChangeEvent : global::System.EventArgs {
            
            private TodosLosCiclosEscolaresDelAlumnoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public TodosLosCiclosEscolaresDelAlumnoRowChangeEvent(TodosLosCiclosEscolaresDelAlumnoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public TodosLosCiclosEscolaresDelAlumnoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class UltimoExamenYCicloCursadoRowChangeEvent : global::System.EventArgs {
            
            private UltimoExamenYCicloCursadoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public UltimoExamenYCicloCursadoRowChangeEvent(UltimoExamenYCicloCursadoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public UltimoExamenYCicloCursadoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        public class UltimoSemestreCursadoCompletoRowChangeEvent : global::System.EventArgs {
            
            private UltimoSemestreCursadoCompletoRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public UltimoSemestreCursadoCompletoRowChangeEvent(UltimoSemestreCursadoCompletoRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public UltimoSemestreCursadoCompletoRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
    }
}
