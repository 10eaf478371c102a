#pragma warning disable 1591

namespace HorarioCompletoProfesor {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class escolarDataSet : global::System.Data.DataSet {
        public partial class HorarioDeActividadesRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isapellido_materno_profesorNull() {
                return this.IsNull(this.tableHorarioDeActividades.apellido_materno_profesorColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setapellido_materno_profesorNull() {
                this[this.tableHorarioDeActividades.apellido_materno_profesorColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_grupoNull() {
                return this.IsNull(this.tableHorarioDeActividades.clave_grupoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_grupoNull() {
                this[this.tableHorarioDeActividades.clave_grupoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ismateria_actividadNull() {
                return this.IsNull(this.tableHorarioDeActividades.materia_actividadColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setmateria_actividadNull() {
                this[this.tableHorarioDeActividades.materia_actividadColumn] = global::System.Convert.DBNull;
            }
        }
        
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class ImprimeMapasDeHorariosRow : global::System.Data.DataRow {
            
            private ImprimeMapasDeHorariosDataTable tableImprimeMapasDeHorarios;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ImprimeMapasDeHorariosRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableImprimeMapasDeHorarios = ((ImprimeMapasDeHorariosDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public long id {
                get {
                    return ((long)(this[this.tableImprimeMapasDeHorarios.idColumn]));
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_ciclo_escolar {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_ciclo_escolar\' in table \'ImprimeMapasDeHorarios\' i" +
                                "s DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string periodo {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.periodoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'periodo\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.periodoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    try {
                        return ((decimal)(this[this.tableImprimeMapasDeHorarios.rpe_profesorColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'rpe_profesor\' in table \'ImprimeMapasDeHorarios\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.rpe_profesorColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horas_esta_propuesta {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horas_esta_propuesta\' in table \'ImprimeMapasDeHorarios\'" +
                                " is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string desc_periodo {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.desc_periodoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'desc_periodo\' in table \'ImprimeMapasDeHorarios\' is DBN" +
                                "ull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.desc_periodoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_profesor {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.nombre_profesorColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'nombre_profesor\' in table \'ImprimeMapasDeHorarios\' is" +
                                " DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.nombre_profesorColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horas_definitivas {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horas_definitivasColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horas_definitivas\' in table \'ImprimeMapasDeHorarios\' " +
                                "is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horas_definitivasColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string diferencia_horas {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.diferencia_horasColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'diferencia_horas\' in table \'ImprimeMapasDeHorarios\' i" +
                                "s DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.diferencia_horasColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario07 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario07Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario07\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario07Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario08 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario08Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario08\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario08Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario09 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario09Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario09\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario09Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario10 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario10Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario10\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario10Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario11 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario11Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario11\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario11Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario12 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario12Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario12\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario12Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario13 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario13Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario13\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario13Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario14 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario14Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario14\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario14Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario15 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario15Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario15\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario15Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario16 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario16Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario16\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario16Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario17 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario17Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario17\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario17Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario18 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario18Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario18\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario18Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario19 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario19Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario19\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario19Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario20 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario20Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario20\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario20Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario21 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario21Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario21\' in table \'ImprimeMapasDeHorarios\' is DBNul" +
                                "l.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario21Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_habitat {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.clave_habitatColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_habitat\' in table \'ImprimeMapasDeHorarios\' is " +
                                "DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.clave_habitatColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_grupo {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.clave_grupoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_grupo\' in table \'ImprimeMapasDeHorarios\' is DB" +
                                "Null.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.clave_grupoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_materia_actividad {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.nombre_materia_actividadColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'nombre_materia_actividad\' in table \'ImprimeMapasDeH" +
                                "orarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.nombre_materia_actividadColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string dias {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.diasColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dias\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.diasColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal hora_inicio {
                get {
                    try {
                        return ((decimal)(this[this.tableImprimeMapasDeHorarios.hora_inicioColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'hora_inicio\' in table \'ImprimeMapasDeHorarios\' is DB" +
                                "Null.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.hora_inicioColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal hora_final {
                get {
                    try {
                        return ((decimal)(this[this.tableImprimeMapasDeHorarios.hora_finalColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'hora_final\' in table \'ImprimeMapasDeHorarios\' is DBN" +
                                "ull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.hora_finalColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_salon {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.clave_salonColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_salon\' in table \'ImprimeMapasDeHorarios\' is DB" +
                                "Null.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.clave_salonColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string tipo_nombramiento {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.tipo_nombramientoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'tipo_nombramiento\' in table \'ImprimeMapasDeHorarios\'" +
                                " is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.tipo_nombramientoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_sustituye {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.nombre_sustituyeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'nombre_sustituye\' in table \'ImprimeMapasDeHorarios\' " +
                                "is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.nombre_sustituyeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string motivo {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.motivoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'motivo\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.motivoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_ciclo_escolarNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_ciclo_escolarNull() {
                this[this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsperiodoNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.periodoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetperiodoNull() {
                this[this.tableImprimeMapasDeHorarios.periodoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isrpe_profesorNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.rpe_profesorColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setrpe_profesorNull() {
                this[this.tableImprimeMapasDeHorarios.rpe_profesorColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishoras_esta_propuestaNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethoras_esta_propuestaNull() {
                this[this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isdesc_periodoNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.desc_periodoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setdesc_periodoNull() {
                this[this.tableImprimeMapasDeHorarios.desc_periodoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isnombre_profesorNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.nombre_profesorColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setnombre_profesorNull() {
                this[this.tableImprimeMapasDeHorarios.nombre_profesorColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishoras_definitivasNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horas_definitivasColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethoras_definitivasNull() {
                this[this.tableImprimeMapasDeHorarios.horas_definitivasColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isdiferencia_horasNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.diferencia_horasColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setdiferencia_horasNull() {
                this[this.tableImprimeMapasDeHorarios.diferencia_horasColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario07Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario07Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario07Null() {
                this[this.tableImprimeMapasDeHorarios.horario07Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario08Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario08Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario08Null() {
                this[this.tableImprimeMapasDeHorarios.horario08Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario09Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario09Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario09Null() {
                this[this.tableImprimeMapasDeHorarios.horario09Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario10Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario10Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario10Null() {
                this[this.tableImprimeMapasDeHorarios.horario10Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario11Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario11Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario11Null() {
                this[this.tableImprimeMapasDeHorarios.horario11Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario12Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario12Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario12Null() {
                this[this.tableImprimeMapasDeHorarios.horario12Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario13Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario13Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario13Null() {
                this[this.tableImprimeMapasDeHorarios.horario13Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario14Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario14Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario14Null() {
                this[this.tableImprimeMapasDeHorarios.horario14Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario15Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario15Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario15Null() {
                this[this.tableImprimeMapasDeHorarios.horario15Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario16Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario16Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario16Null() {
                this[this.tableImprimeMapasDeHorarios.horario16Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario17Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario17Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario17Null() {
                this[this.tableImprimeMapasDeHorarios.horario17Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario18Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario18Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario18Null() {
                this[this.tableImprimeMapasDeHorarios.horario18Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario19Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario19Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario19Null() {
                this[this.tableImprimeMapasDeHorarios.horario19Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario20Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario20Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario20Null() {
                this[this.tableImprimeMapasDeHorarios.horario20Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario21Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario21Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario21Null() {
                this[this.tableImprimeMapasDeHorarios.horario21Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_habitatNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.clave_habitatColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_habitatNull() {
                this[this.tableImprimeMapasDeHorarios.clave_habitatColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_grupoNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.clave_grupoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_grupoNull() {
                this[this.tableImprimeMapasDeHorarios.clave_grupoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isnombre_materia_actividadNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.nombre_materia_actividadColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setnombre_materia_actividadNull() {
                this[this.tableImprimeMapasDeHorarios.nombre_materia_actividadColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsdiasNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.diasColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetdiasNull() {
                this[this.tableImprimeMapasDeHorarios.diasColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishora_inicioNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.hora_inicioColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethora_inicioNull() {
                this[this.tableImprimeMapasDeHorarios.hora_inicioColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishora_finalNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.hora_finalColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethora_finalNull() {
                this[this.tableImprimeMapasDeHorarios.hora_finalColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_salonNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.clave_salonColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_salonNull() {
                this[this.tableImprimeMapasDeHorarios.clave_salonColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Istipo_nombramientoNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.tipo_nombramientoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Settipo_nombramientoNull() {
                this[this.tableImprimeMapasDeHorarios.tipo_nombramientoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isnombre_sustituyeNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.nombre_sustituyeColumn);
            }
        }
    }
}

#pragma warning restore 1591
