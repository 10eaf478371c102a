// The typed data set's body, which escolarDataSet.cs, escolarDataSet.ImprimeMapasDeHorarios.Designer.cs
// and escolarDataSet.Renglones.cs complete: the tables and rows those files and the form name, and
// the row-change events they raise. Only the members those files and FormImprimeHorarioProfesor use.
#pragma warning disable 1591
namespace ImprimeMapaDeHorarioDelProfesor {
    
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlRootAttribute("escolarDataSet")]
    public partial class escolarDataSet : global::System.Data.DataSet {
        private HorarioDeMateriasDataTable tableHorarioDeMaterias;
        private HorarioDeActividadesDataTable tableHorarioDeActividades;
        private ImprimeMapasDeHorariosDataTable tableImprimeMapasDeHorarios;
        private BuscaPeriodosTableAdapterDataTable tableBuscaPeriodosTableAdapter;
        private ProfesoresDataTable tableProfesores;
        private Profesores_TodosDataTable tableProfesores_Todos;
        private Profesores_HoraClaseDataTable tableProfesores_HoraClase;
        private Profesores_TiempoCompletoDataTable tableProfesores_TiempoCompleto;
        private HorarioDelProfesorDataTable tableHorarioDelProfesor;
        private Datos_NombramientoVacioDataTable tableDatos_NombramientoVacio;
        private Profesores_SIG_SEMDataTable tableProfesores_SIG_SEM;
        private FacultadDataTable tableFacultad;
        private Profesores_TC_SSDataTable tableProfesores_TC_SS;
        private Profesores_HC_SSDataTable tableProfesores_HC_SS;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public escolarDataSet() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(false)]
        public HorarioDelProfesorDataTable HorarioDelProfesor {
            get {
                return this.tableHorarioDelProfesor;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "escolarDataSet";
            this.Namespace = "http://tempuri.org/escolarDataSet.xsd";
            this.EnforceConstraints = true;
            this.tableHorarioDeMaterias = new HorarioDeMateriasDataTable();
            base.Tables.Add(this.tableHorarioDeMaterias);
            this.tableHorarioDeActividades = new HorarioDeActividadesDataTable();
            base.Tables.Add(this.tableHorarioDeActividades);
            this.tableImprimeMapasDeHorarios = new ImprimeMapasDeHorariosDataTable();
            base.Tables.Add(this.tableImprimeMapasDeHorarios);
            this.tableBuscaPeriodosTableAdapter = new BuscaPeriodosTableAdapterDataTable();
            base.Tables.Add(this.tableBuscaPeriodosTableAdapter);
            this.tableProfesores = new ProfesoresDataTable();
            base.Tables.Add(this.tableProfesores);
            this.tableProfesores_Todos = new Profesores_TodosDataTable();
            base.Tables.Add(this.tableProfesores_Todos);
            this.tableProfesores_HoraClase = new Profesores_HoraClaseDataTable();
            base.Tables.Add(this.tableProfesores_HoraClase);
            this.tableProfesores_TiempoCompleto = new Profesores_TiempoCompletoDataTable();
            base.Tables.Add(this.tableProfesores_TiempoCompleto);
            this.tableHorarioDelProfesor = new HorarioDelProfesorDataTable();
            base.Tables.Add(this.tableHorarioDelProfesor);
            this.tableDatos_NombramientoVacio = new Datos_NombramientoVacioDataTable();
            base.Tables.Add(this.tableDatos_NombramientoVacio);
            this.tableProfesores_SIG_SEM = new Profesores_SIG_SEMDataTable();
            base.Tables.Add(this.tableProfesores_SIG_SEM);
            this.tableFacultad = new FacultadDataTable();
            base.Tables.Add(this.tableFacultad);
            this.tableProfesores_TC_SS = new Profesores_TC_SSDataTable();
            base.Tables.Add(this.tableProfesores_TC_SS);
            this.tableProfesores_HC_SS = new Profesores_HC_SSDataTable();
            base.Tables.Add(this.tableProfesores_HC_SS);
        }
        
        [global::System.Serializable()]
        public partial class BuscaPeriodosTableAdapterDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnclave_ciclo_escolar;
            
            private global::System.Data.DataColumn columnperiodo;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BuscaPeriodosTableAdapterDataTable() {
                this.TableName = "BuscaPeriodosTableAdapter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_ciclo_escolarColumn {
                get {
                    return this.columnclave_ciclo_escolar;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn periodoColumn {
                get {
                    return this.columnperiodo;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnclave_ciclo_escolar = new global::System.Data.DataColumn("clave_ciclo_escolar", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new global::System.Data.DataColumn("periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new BuscaPeriodosTableAdapterRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(BuscaPeriodosTableAdapterRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class ProfesoresDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            private global::System.Data.DataColumn columnnombre;
            
            private global::System.Data.DataColumn columnapellido_paterno;
            
            private global::System.Data.DataColumn columnapellido_materno;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresDataTable() {
                this.TableName = "Profesores";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombreColumn {
                get {
                    return this.columnnombre;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn apellido_paternoColumn {
                get {
                    return this.columnapellido_paterno;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn apellido_maternoColumn {
                get {
                    return this.columnapellido_materno;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnnombre = new global::System.Data.DataColumn("nombre", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre);
                this.columnapellido_paterno = new global::System.Data.DataColumn("apellido_paterno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno);
                this.columnapellido_materno = new global::System.Data.DataColumn("apellido_materno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new ProfesoresRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(ProfesoresRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_TodosDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_TodosDataTable() {
                this.TableName = "Profesores_Todos";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new Profesores_TodosRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(Profesores_TodosRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_HoraClaseDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            private global::System.Data.DataColumn columnclave_percepcion;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_HoraClaseDataTable() {
                this.TableName = "Profesores_HoraClase";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_percepcionColumn {
                get {
                    return this.columnclave_percepcion;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnclave_percepcion = new global::System.Data.DataColumn("clave_percepcion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_percepcion);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new Profesores_HoraClaseRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(Profesores_HoraClaseRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_TiempoCompletoDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            private global::System.Data.DataColumn columnclave_percepcion;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_TiempoCompletoDataTable() {
                this.TableName = "Profesores_TiempoCompleto";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_percepcionColumn {
                get {
                    return this.columnclave_percepcion;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnclave_percepcion = new global::System.Data.DataColumn("clave_percepcion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_percepcion);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new Profesores_TiempoCompletoRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(Profesores_TiempoCompletoRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class HorarioDelProfesorDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnid;
            
            private global::System.Data.DataColumn columnclave_ciclo_escolar;
            
            private global::System.Data.DataColumn columnperiodo;
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            private global::System.Data.DataColumn columnhoras_esta_propuesta;
            
            private global::System.Data.DataColumn columndesc_periodo;
            
            private global::System.Data.DataColumn columnnombre_profesor;
            
            private global::System.Data.DataColumn columnhoras_definitivas;
            
            private global::System.Data.DataColumn columndiferencia_horas;
            
            private global::System.Data.DataColumn columnhorario07;
            
            private global::System.Data.DataColumn columnhorario08;
            
            private global::System.Data.DataColumn columnhorario09;
            
            private global::System.Data.DataColumn columnhorario10;
            
            private global::System.Data.DataColumn columnhorario11;
            
            private global::System.Data.DataColumn columnhorario12;
            
            private global::System.Data.DataColumn columnhorario13;
            
            private global::System.Data.DataColumn columnhorario14;
            
            private global::System.Data.DataColumn columnhorario15;
            
            private global::System.Data.DataColumn columnhorario16;
            
            private global::System.Data.DataColumn columnhorario17;
            
            private global::System.Data.DataColumn columnhorario18;
            
            private global::System.Data.DataColumn columnhorario19;
            
            private global::System.Data.DataColumn columnhorario20;
            
            private global::System.Data.DataColumn columnhorario21;
            
            private global::System.Data.DataColumn columnfotografia;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDelProfesorDataTable() {
                this.TableName = "HorarioDelProfesor";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario07Column {
                get {
                    return this.columnhorario07;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario08Column {
                get {
                    return this.columnhorario08;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario09Column {
                get {
                    return this.columnhorario09;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn fotografiaColumn {
                get {
                    return this.columnfotografia;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnid = new global::System.Data.DataColumn("id", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnid);
                this.columnclave_ciclo_escolar = new global::System.Data.DataColumn("clave_ciclo_escolar", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new global::System.Data.DataColumn("periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnhoras_esta_propuesta = new global::System.Data.DataColumn("horas_esta_propuesta", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_esta_propuesta);
                this.columndesc_periodo = new global::System.Data.DataColumn("desc_periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndesc_periodo);
                this.columnnombre_profesor = new global::System.Data.DataColumn("nombre_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_profesor);
                this.columnhoras_definitivas = new global::System.Data.DataColumn("horas_definitivas", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_definitivas);
                this.columndiferencia_horas = new global::System.Data.DataColumn("diferencia_horas", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndiferencia_horas);
                this.columnhorario07 = new global::System.Data.DataColumn("horario07", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario07);
                this.columnhorario08 = new global::System.Data.DataColumn("horario08", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario08);
                this.columnhorario09 = new global::System.Data.DataColumn("horario09", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario09);
                this.columnhorario10 = new global::System.Data.DataColumn("horario10", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario10);
                this.columnhorario11 = new global::System.Data.DataColumn("horario11", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario11);
                this.columnhorario12 = new global::System.Data.DataColumn("horario12", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario12);
                this.columnhorario13 = new global::System.Data.DataColumn("horario13", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario13);
                this.columnhorario14 = new global::System.Data.DataColumn("horario14", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario14);
                this.columnhorario15 = new global::System.Data.DataColumn("horario15", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario15);
                this.columnhorario16 = new global::System.Data.DataColumn("horario16", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario16);
                this.columnhorario17 = new global::System.Data.DataColumn("horario17", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario17);
                this.columnhorario18 = new global::System.Data.DataColumn("horario18", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario18);
                this.columnhorario19 = new global::System.Data.DataColumn("horario19", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario19);
                this.columnhorario20 = new global::System.Data.DataColumn("horario20", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario20);
                this.columnhorario21 = new global::System.Data.DataColumn("horario21", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhorario21);
                this.columnfotografia = new global::System.Data.DataColumn("fotografia", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnfotografia);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new HorarioDelProfesorRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(HorarioDelProfesorRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class Datos_NombramientoVacioDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnapellido_paterno_profesor;
            
            private global::System.Data.DataColumn columnapellido_materno_profesor;
            
            private global::System.Data.DataColumn columnnombre_profesor;
            
            private global::System.Data.DataColumn columnhoras_periodo1;
            
            private global::System.Data.DataColumn columnhoras_periodo2;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Datos_NombramientoVacioDataTable() {
                this.TableName = "Datos_NombramientoVacio";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnapellido_paterno_profesor = new global::System.Data.DataColumn("apellido_paterno_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno_profesor);
                this.columnapellido_materno_profesor = new global::System.Data.DataColumn("apellido_materno_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno_profesor);
                this.columnnombre_profesor = new global::System.Data.DataColumn("nombre_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_profesor);
                this.columnhoras_periodo1 = new global::System.Data.DataColumn("horas_periodo1", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo1);
                this.columnhoras_periodo2 = new global::System.Data.DataColumn("horas_periodo2", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo2);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_SIG_SEMDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnapellido_paterno;
            
            private global::System.Data.DataColumn columnapellido_materno;
            
            private global::System.Data.DataColumn columnnombre;
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_SIG_SEMDataTable() {
                this.TableName = "Profesores_SIG_SEM";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnapellido_paterno = new global::System.Data.DataColumn("apellido_paterno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno);
                this.columnapellido_materno = new global::System.Data.DataColumn("apellido_materno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno);
                this.columnnombre = new global::System.Data.DataColumn("nombre", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre);
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
            }
        }
        
        [global::System.Serializable()]
        public partial class FacultadDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnid_dependencia;
            
            private global::System.Data.DataColumn columnhoy;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public FacultadDataTable() {
                this.TableName = "Facultad";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnid_dependencia = new global::System.Data.DataColumn("id_dependencia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnid_dependencia);
                this.columnhoy = new global::System.Data.DataColumn("hoy", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoy);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_TC_SSDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_TC_SSDataTable() {
                this.TableName = "Profesores_TC_SS";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_HC_SSDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnrpe_profesor;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_HC_SSDataTable() {
                this.TableName = "Profesores_HC_SS";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
            }
        }
        
        public partial class HorarioDeMateriasRow : global::System.Data.DataRow {
            
            private HorarioDeMateriasDataTable tableHorarioDeMaterias;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal HorarioDeMateriasRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableHorarioDeMaterias = ((HorarioDeMateriasDataTable)(this.Table));
            }
        }
        
        public partial class HorarioDeActividadesRow : global::System.Data.DataRow {
            
            private HorarioDeActividadesDataTable tableHorarioDeActividades;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal HorarioDeActividadesRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableHorarioDeActividades = ((HorarioDeActividadesDataTable)(this.Table));
            }
        }
        
        public partial class ImprimeMapasDeHorariosRow : global::System.Data.DataRow {
            
            private ImprimeMapasDeHorariosDataTable tableImprimeMapasDeHorarios;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ImprimeMapasDeHorariosRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableImprimeMapasDeHorarios = ((ImprimeMapasDeHorariosDataTable)(this.Table));
            }
        }
        
        public partial class HorarioDeActividadesDataTable {
            
            // The second half of this table (escolarDataSet.ImprimeMapasDeHorarios.Designer.cs) raises its events through
            // f, g, h and i: they are the handlers its first half (escolarDataSet.cs) keeps.
            private escolarDataSet.HorarioDeActividadesRowChangeEventHandler f {
                get { return this.HorarioDeActividadesRowChangingEvent; }
            }
            
            private escolarDataSet.HorarioDeActividadesRowChangeEventHandler g {
                get { return this.HorarioDeActividadesRowChangedEvent; }
            }
            
            private escolarDataSet.HorarioDeActividadesRowChangeEventHandler h {
                get { return this.HorarioDeActividadesRowDeletingEvent; }
            }
            
            private escolarDataSet.HorarioDeActividadesRowChangeEventHandler i {
                get { return this.HorarioDeActividadesRowDeletedEvent; }
            }
        }
        
        public delegate void HorarioDeMateriasRowChangeEventHandler(object sender, HorarioDeMateriasRowChangeEvent e);
        
        public class HorarioDeMateriasRowChangeEvent : global::System.EventArgs {
            
            private HorarioDeMateriasRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeMateriasRowChangeEvent(HorarioDeMateriasRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeMateriasRow Row {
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
        
        public delegate void HorarioDeActividadesRowChangeEventHandler(object sender, HorarioDeActividadesRowChangeEvent e);
        
        public class HorarioDeActividadesRowChangeEvent : global::System.EventArgs {
            
            private HorarioDeActividadesRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeActividadesRowChangeEvent(HorarioDeActividadesRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeActividadesRow Row {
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
        
        public delegate void ImprimeMapasDeHorariosRowChangeEventHandler(object sender, ImprimeMapasDeHorariosRowChangeEvent e);
        
        public class ImprimeMapasDeHorariosRowChangeEvent : global::System.EventArgs {
            
            private ImprimeMapasDeHorariosRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosRowChangeEvent(ImprimeMapasDeHorariosRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosRow Row {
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
