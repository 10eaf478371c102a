// The typed data set's tables and rows, together with escolarDataSet.cs and escolarDataSet.Designer.cs:
// the data set body, the first part of DetalleNombramientoProfesorDataTable and of ImprimeDataTable, the
// other tables FormDetalleNombramientoProfesor binds and its adapters fill, ImprimeRow and the rest of
// HorasSemana_MateriasRow, and the row-change events. It holds the members those files and the form use.
#pragma warning disable 1591
namespace ImprimeDetalleNombramientoProfesor {
    
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlRootAttribute("escolarDataSet")]
    public partial class escolarDataSet : global::System.Data.DataSet {
        /// <summary>
        /// The data set keeps one private field per typed table; InitClass assigns every one of
        /// them, and typed accessors such as Imprime hand back that same instance, so code that
        /// keeps a table reference sees rows later filled into the set.
        /// </summary>
        private DetalleNombramientoProfesorDataTable tableDetalleNombramientoProfesor;
        private ProfesoresDataTable tableProfesores;
        private HorasSemana_MateriasDataTable tableHorasSemana_Materias;
        private HorasSemana_ActividadesDataTable tableHorasSemana_Actividades;
        private ImprimeDataTable tableImprime;
        private ImprimeMapasDeHorariosDataTable tableImprimeMapasDeHorarios;
        private BuscaPeriodosTableAdapterDataTable tableBuscaPeriodosTableAdapter;
        private ListaProfesoresDataTable tableListaProfesores;
        private Profesores_TodosDataTable tableProfesores_Todos;
        private Profesores_HoraClaseDataTable tableProfesores_HoraClase;
        private Profesores_TiempoCompletoDataTable tableProfesores_TiempoCompleto;

        /// <summary>
        /// InitClass runs between BeginInit and EndInit, so the eleven tables are created and added
        /// while the set is in its initialization phase; a new escolarDataSet therefore already has
        /// its full schema and empty tables before any adapter fills it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public escolarDataSet() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        /// <summary>
        /// Returns the ImprimeDataTable built in InitClass; since the constructor always runs
        /// InitClass, the value is never null on a constructed set. Browsable(false) keeps it out
        /// of the designer's property grid.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(false)]
        public ImprimeDataTable Imprime {
            get {
                return this.tableImprime;
            }
        }

        /// <summary>
        /// Builds the schema of the whole set: its name, its XML namespace and the tables, each
        /// created new and added once. The order of the Add calls fixes each table's index in
        /// Tables, from DetalleNombramientoProfesor at index 0 to Profesores_TiempoCompleto at
        /// index 10, so reordering them shifts any lookup by position. Tables.Add throws on a
        /// duplicate table name, so every constructor below must keep its TableName unique.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "escolarDataSet";
            this.Namespace = "http://tempuri.org/escolarDataSet.xsd";
            // With EnforceConstraints on, the set checks its constraints as rows change. Turning
            // it on here cannot fail because every table is still empty.
            this.EnforceConstraints = true;
            this.tableDetalleNombramientoProfesor = new DetalleNombramientoProfesorDataTable();
            base.Tables.Add(this.tableDetalleNombramientoProfesor);
            this.tableProfesores = new ProfesoresDataTable();
            base.Tables.Add(this.tableProfesores);
            this.tableHorasSemana_Materias = new HorasSemana_MateriasDataTable();
            base.Tables.Add(this.tableHorasSemana_Materias);
            this.tableHorasSemana_Actividades = new HorasSemana_ActividadesDataTable();
            base.Tables.Add(this.tableHorasSemana_Actividades);
            this.tableImprime = new ImprimeDataTable();
            base.Tables.Add(this.tableImprime);
            this.tableImprimeMapasDeHorarios = new ImprimeMapasDeHorariosDataTable();
            base.Tables.Add(this.tableImprimeMapasDeHorarios);
            this.tableBuscaPeriodosTableAdapter = new BuscaPeriodosTableAdapterDataTable();
            base.Tables.Add(this.tableBuscaPeriodosTableAdapter);
            this.tableListaProfesores = new ListaProfesoresDataTable();
            base.Tables.Add(this.tableListaProfesores);
            this.tableProfesores_Todos = new Profesores_TodosDataTable();
            base.Tables.Add(this.tableProfesores_Todos);
            this.tableProfesores_HoraClase = new Profesores_HoraClaseDataTable();
            base.Tables.Add(this.tableProfesores_HoraClase);
            this.tableProfesores_TiempoCompleto = new Profesores_TiempoCompletoDataTable();
            base.Tables.Add(this.tableProfesores_TiempoCompleto);
        }
        
        public partial class DetalleNombramientoProfesorDataTable {
            
            /// <summary>
            /// Column fields of the detail table. Each one is returned unchanged by its matching
            /// Column property below, so the field must be set before a caller reads that property.
            /// </summary>
            private global::System.Data.DataColumn columndias;

            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            private global::System.Data.DataColumn columnclave_materia;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnclave_habitat;

            private global::System.Data.DataColumn columnnombre_materia_actividad;

            private global::System.Data.DataColumn columnclave_salon;

            private global::System.Data.DataColumn columnnombre_salon;

            private global::System.Data.DataColumn columnmateria_actividad;

            private global::System.Data.DataColumn columnrpe_profesor;

            private global::System.Data.DataColumn columnclave_ciclo_escolar;

            private global::System.Data.DataColumn columnperiodo;

            private global::System.Data.DataColumn columnhoras_por_semana;

            private global::System.Data.DataColumn columntipo_nombramiento;

            private global::System.Data.DataColumn columnrpe_profesor_sustituye;

            private global::System.Data.DataColumn columnnombre_sustituye;

            private global::System.Data.DataColumn columnapellido_paterno_sustituye;

            private global::System.Data.DataColumn columnapellido_materno_sustituye;

            private global::System.Data.DataColumn columnmotivo;

            private global::System.Data.DataColumn columnclave_materia_estatus;

            // Each typed event is kept in, and raised through, the field named after it.
            private DetalleNombramientoProfesorRowChangeEventHandler detalleNombramientoProfesorRowChanging;
            
            /// <summary>
            /// RowChanged is kept apart from RowChanging: by DataTable convention the Changing
            /// handler runs before a change is accepted and the Changed handler after it.
            /// </summary>
            private DetalleNombramientoProfesorRowChangeEventHandler detalleNombramientoProfesorRowChanged;
            
            /// <summary>
            /// The delete pair follows the same order: RowDeleting before the row is marked
            /// deleted, RowDeleted after it.
            /// </summary>
            private DetalleNombramientoProfesorRowChangeEventHandler detalleNombramientoProfesorRowDeleting;
            
            private DetalleNombramientoProfesorRowChangeEventHandler detalleNombramientoProfesorRowDeleted;
            
            /// <summary>
            /// TableName is set before BeginInit and InitClass, so the table already carries the
            /// name under which the data set will store it when the table is added to Tables.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorDataTable() {
                this.TableName = "DetalleNombramientoProfesor";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// The Column properties give typed access to the DataColumn objects, for example to
            /// read a row value by column or to bind a grid column, without looking the column up
            /// by its string name.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn diasColumn {
                get {
                    return this.columndias;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn hora_inicioColumn {
                get {
                    return this.columnhora_inicio;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn hora_finalColumn {
                get {
                    return this.columnhora_final;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_materiaColumn {
                get {
                    return this.columnclave_materia;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_grupoColumn {
                get {
                    return this.columnclave_grupo;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_habitatColumn {
                get {
                    return this.columnclave_habitat;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_materia_actividadColumn {
                get {
                    return this.columnnombre_materia_actividad;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_salonColumn {
                get {
                    return this.columnclave_salon;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_salonColumn {
                get {
                    return this.columnnombre_salon;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn materia_actividadColumn {
                get {
                    return this.columnmateria_actividad;
                }
            }

            /// <summary>
            /// rpe_profesor is the column this table shares by name with Imprime, ListaProfesores
            /// and the Profesores tables.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }

            /// <summary>
            /// Last of the Column properties; each of them returns its private field and does no
            /// other work.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_ciclo_escolarColumn {
                get {
                    return this.columnclave_ciclo_escolar;
                }
            }
        }
        
        public partial class ImprimeDataTable {
            
            /// <summary>
            /// Imprime's columns. The first nineteen have the same names and order as
            /// ImprimeMapasDeHorarios, from id to desc_periodo; Imprime adds fotografia, facultad
            /// and id_dependencia after them, giving twenty-two columns.
            /// </summary>
            private global::System.Data.DataColumn columnid;

            private global::System.Data.DataColumn columnclave_ciclo_escolar;

            private global::System.Data.DataColumn columnperiodo;

            private global::System.Data.DataColumn columnclave_habitat;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnnombre_materia_actividad;

            private global::System.Data.DataColumn columndias;

            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            private global::System.Data.DataColumn columnclave_salon;

            private global::System.Data.DataColumn columntipo_nombramiento;

            private global::System.Data.DataColumn columnnombre_sustituye;

            private global::System.Data.DataColumn columnmotivo;

            private global::System.Data.DataColumn columnrpe_profesor;

            private global::System.Data.DataColumn columnnombre_profesor;

            private global::System.Data.DataColumn columnhoras_definitivas;

            private global::System.Data.DataColumn columnhoras_esta_propuesta;

            private global::System.Data.DataColumn columndiferencia_horas;

            private global::System.Data.DataColumn columndesc_periodo;

            private global::System.Data.DataColumn columnfotografia;

            private global::System.Data.DataColumn columnfacultad;

            private global::System.Data.DataColumn columnid_dependencia;

            // Each typed event is kept in, and raised through, the field named after it.
            private ImprimeRowChangeEventHandler imprimeRowChanging;
            
            /// <summary>
            /// The change and delete events of Imprime each have their own field; a handler added
            /// to one of them is not called for the others.
            /// </summary>
            private ImprimeRowChangeEventHandler imprimeRowChanged;
            
            private ImprimeRowChangeEventHandler imprimeRowDeleting;
            
            private ImprimeRowChangeEventHandler imprimeRowDeleted;
            
            /// <summary>
            /// Same construction order as the other tables: the name is set first, then InitClass
            /// builds the columns between BeginInit and EndInit.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeDataTable() {
                this.TableName = "Imprime";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
        }
        
        [global::System.Serializable()]
        public partial class HorasSemana_MateriasDataTable : global::System.Data.DataTable {

            /// <summary>
            /// The table's only column, total_horas, holds a decimal. A fill into this table
            /// therefore carries a single value per row, such as a week's total hours.
            /// </summary>
            private global::System.Data.DataColumn columntotal_horas;

            /// <summary>
            /// The constructor names the table HorasSemana_Materias; HorasSemana_Actividades uses
            /// the same column name, so the two are told apart only by their table names.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorasSemana_MateriasDataTable() {
                this.TableName = "HorasSemana_Materias";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// A null expression makes total_horas a stored column rather than a computed one, and
            /// MappingType.Element writes it as a child element when the table is saved as XML.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columntotal_horas = new global::System.Data.DataColumn("total_horas", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columntotal_horas);
            }

            /// <summary>
            /// DataTable.NewRow goes through this factory, so each row the table creates is a
            /// HorasSemana_MateriasRow; a caller can cast a row from this table to that type.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new HorasSemana_MateriasRow(builder);
            }

            /// <summary>
            /// Reports the same row class the factory builds; the two overrides must name the same
            /// type or the table would announce one row type and create another.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(HorasSemana_MateriasRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class HorasSemana_ActividadesDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Same name and decimal type as in HorasSemana_Materias. This table holds its own
            /// value, so the two totals are filled and read apart.
            /// </summary>
            private global::System.Data.DataColumn columntotal_horas;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorasSemana_ActividadesDataTable() {
                this.TableName = "HorasSemana_Actividades";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// Adds total_horas as a stored decimal column written as an XML element, in the same
            /// way as HorasSemana_Materias.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columntotal_horas = new global::System.Data.DataColumn("total_horas", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columntotal_horas);
            }
        }
        
        [global::System.Serializable()]
        public partial class ImprimeMapasDeHorariosDataTable : global::System.Data.DataTable {

            /// <summary>
            /// The column fields of ImprimeMapasDeHorarios. They match Imprime's first nineteen
            /// columns by name, and InitClass below sets their types.
            /// </summary>
            private global::System.Data.DataColumn columnid;

            private global::System.Data.DataColumn columnclave_ciclo_escolar;

            private global::System.Data.DataColumn columnperiodo;

            private global::System.Data.DataColumn columnclave_habitat;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnnombre_materia_actividad;

            private global::System.Data.DataColumn columndias;

            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            private global::System.Data.DataColumn columnclave_salon;

            private global::System.Data.DataColumn columntipo_nombramiento;

            private global::System.Data.DataColumn columnnombre_sustituye;

            private global::System.Data.DataColumn columnmotivo;

            private global::System.Data.DataColumn columnrpe_profesor;

            private global::System.Data.DataColumn columnnombre_profesor;

            private global::System.Data.DataColumn columnhoras_definitivas;

            private global::System.Data.DataColumn columnhoras_esta_propuesta;

            private global::System.Data.DataColumn columndiferencia_horas;

            private global::System.Data.DataColumn columndesc_periodo;

            /// <summary>
            /// The constructor names the table ImprimeMapasDeHorarios before InitClass runs, and
            /// InitClass adds the columns in field order.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosDataTable() {
                this.TableName = "ImprimeMapasDeHorarios";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// The order of the Add calls sets each column's ordinal: id is at 0 and desc_periodo
            /// at 18. The types are mixed: id is long; hora_inicio, hora_final and rpe_profesor are
            /// decimal; horas_definitivas, horas_esta_propuesta and diferencia_horas are strings.
            /// Summing or comparing those hour columns therefore needs a conversion first, since,
            /// for example, "10" sorts before "9" as text.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnid = new global::System.Data.DataColumn("id", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnid);
                this.columnclave_ciclo_escolar = new global::System.Data.DataColumn("clave_ciclo_escolar", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new global::System.Data.DataColumn("periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
                this.columnclave_habitat = new global::System.Data.DataColumn("clave_habitat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnnombre_materia_actividad = new global::System.Data.DataColumn("nombre_materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia_actividad);
                this.columndias = new global::System.Data.DataColumn("dias", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
                // The start and end times are decimals, not DateTime or TimeSpan, so any time
                // arithmetic on them is plain numeric arithmetic.
                this.columnhora_inicio = new global::System.Data.DataColumn("hora_inicio", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_inicio);
                this.columnhora_final = new global::System.Data.DataColumn("hora_final", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_final);
                this.columnclave_salon = new global::System.Data.DataColumn("clave_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_salon);
                this.columntipo_nombramiento = new global::System.Data.DataColumn("tipo_nombramiento", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columntipo_nombramiento);
                this.columnnombre_sustituye = new global::System.Data.DataColumn("nombre_sustituye", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_sustituye);
                this.columnmotivo = new global::System.Data.DataColumn("motivo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmotivo);
                // rpe_profesor is decimal here and in ListaProfesores and the three Profesores
                // tables, so a value from one of them compares with the others without a
                // conversion.
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnnombre_profesor = new global::System.Data.DataColumn("nombre_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_profesor);
                // The three hour columns that follow are text, unlike hora_inicio and hora_final.
                this.columnhoras_definitivas = new global::System.Data.DataColumn("horas_definitivas", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_definitivas);
                this.columnhoras_esta_propuesta = new global::System.Data.DataColumn("horas_esta_propuesta", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_esta_propuesta);
                this.columndiferencia_horas = new global::System.Data.DataColumn("diferencia_horas", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndiferencia_horas);
                this.columndesc_periodo = new global::System.Data.DataColumn("desc_periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndesc_periodo);
            }
        }
        
        [global::System.Serializable()]
        public partial class BuscaPeriodosTableAdapterDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Two string columns, the school-cycle key and the period; each row pairs one
            /// clave_ciclo_escolar with one periodo.
            /// </summary>
            private global::System.Data.DataColumn columnclave_ciclo_escolar;

            private global::System.Data.DataColumn columnperiodo;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BuscaPeriodosTableAdapterDataTable() {
                this.TableName = "BuscaPeriodosTableAdapter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// Adds clave_ciclo_escolar at ordinal 0 and periodo at ordinal 1, both as stored
            /// string columns.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnclave_ciclo_escolar = new global::System.Data.DataColumn("clave_ciclo_escolar", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new global::System.Data.DataColumn("periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
            }
        }
        
        [global::System.Serializable()]
        public partial class ListaProfesoresDataTable : global::System.Data.DataTable {

            /// <summary>
            /// The list's columns: the three name parts as strings, then rpe_profesor as a decimal.
            /// </summary>
            private global::System.Data.DataColumn columnapellido_paterno;

            private global::System.Data.DataColumn columnapellido_materno;

            private global::System.Data.DataColumn columnnombre;

            private global::System.Data.DataColumn columnrpe_profesor;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ListaProfesoresDataTable() {
                this.TableName = "ListaProfesores";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// Adds apellido_paterno, apellido_materno and nombre at ordinals 0 to 2 and
            /// rpe_profesor at ordinal 3, so a row read by position yields the key last.
            /// </summary>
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
        public partial class Profesores_TodosDataTable : global::System.Data.DataTable {

            /// <summary>
            /// A single decimal column, so each row holds only one rpe_profesor value.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_TodosDataTable() {
                this.TableName = "Profesores_Todos";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// No expression and no constraint is set on the column, so the table accepts duplicate
            /// and null values.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_HoraClaseDataTable : global::System.Data.DataTable {

            /// <summary>
            /// HoraClase and TiempoCompleto have the same two decimal columns, rpe_profesor and
            /// clave_percepcion; only the table name tells their rows apart.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor;

            private global::System.Data.DataColumn columnclave_percepcion;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_HoraClaseDataTable() {
                this.TableName = "Profesores_HoraClase";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// Adds rpe_profesor at ordinal 0 and clave_percepcion at ordinal 1, both stored
            /// decimals with no key or uniqueness rule.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnclave_percepcion = new global::System.Data.DataColumn("clave_percepcion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_percepcion);
            }
        }
        
        [global::System.Serializable()]
        public partial class Profesores_TiempoCompletoDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Same schema as Profesores_HoraClase; a row can be moved between the two tables
            /// column by column with no type conversion.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor;

            private global::System.Data.DataColumn columnclave_percepcion;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_TiempoCompletoDataTable() {
                this.TableName = "Profesores_TiempoCompleto";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// Built in the same way and order as Profesores_HoraClase's InitClass.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnclave_percepcion = new global::System.Data.DataColumn("clave_percepcion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_percepcion);
            }
        }
        
        public partial class ImprimeRow : global::System.Data.DataRow {

            /// <summary>
            /// Caches the owning table already cast to ImprimeDataTable, so typed members of the
            /// row can reach Imprime's columns without casting Table each time.
            /// </summary>
            private ImprimeDataTable tableImprime;

            /// <summary>
            /// The constructor is internal, so only code in this assembly can build the row from a
            /// DataRowBuilder. The cast assumes the builder belongs to an ImprimeDataTable; a
            /// builder from any other table class makes it throw InvalidCastException.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ImprimeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableImprime = ((ImprimeDataTable)(this.Table));
            }
        }
        
        /// <summary>
        /// The delegate type behind the detail table's four row events; a handler receives the
        /// sending table and the typed event arguments.
        /// </summary>
        public delegate void DetalleNombramientoProfesorRowChangeEventHandler(object sender, DetalleNombramientoProfesorRowChangeEvent e);

        /// <summary>
        /// Carries the typed row together with the DataRowAction that caused the event, such as
        /// Add, Change or Delete. Both are set once in the constructor and only read afterwards.
        /// </summary>
        public class DetalleNombramientoProfesorRowChangeEvent : global::System.EventArgs {

            private DetalleNombramientoProfesorRow eventRow;

            private global::System.Data.DataRowAction eventAction;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorRowChangeEvent(DetalleNombramientoProfesorRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }

            /// <summary>
            /// Gives the handler the row already typed as DetalleNombramientoProfesorRow, so it can
            /// read columns without casting.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorRow Row {
                get {
                    return this.eventRow;
                }
            }

            /// <summary>
            /// The action lets one handler tell an added row from a changed or deleted one.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        /// <summary>
        /// The delegate for the Profesores table's row events, with the same shape as the detail
        /// table's.
        /// </summary>
        public delegate void ProfesoresRowChangeEventHandler(object sender, ProfesoresRowChangeEvent e);

        /// <summary>
        /// The same pair of row and action as DetalleNombramientoProfesorRowChangeEvent, with the
        /// row typed as ProfesoresRow.
        /// </summary>
        public class ProfesoresRowChangeEvent : global::System.EventArgs {

            private ProfesoresRow eventRow;

            private global::System.Data.DataRowAction eventAction;

            /// <summary>
            /// Keeps both arguments unchanged; a handler reads them through Row and Action.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresRowChangeEvent(ProfesoresRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresRow Row {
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
        
        /// <summary>
        /// The delegate used by the four Imprime event fields declared in ImprimeDataTable.
        /// </summary>
        public delegate void ImprimeRowChangeEventHandler(object sender, ImprimeRowChangeEvent e);

        /// <summary>
        /// Event arguments for Imprime: the ImprimeRow that changed and the action applied to it.
        /// </summary>
        public class ImprimeRowChangeEvent : global::System.EventArgs {

            private ImprimeRow eventRow;

            private global::System.Data.DataRowAction eventAction;

            /// <summary>
            /// Keeps both arguments unchanged, so a handler sees exactly the row and action the
            /// event was raised with.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeRowChangeEvent(ImprimeRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeRow Row {
                get {
                    return this.eventRow;
                }
            }

            /// <summary>
            /// Read-only, like Row; nothing on the class can change the action after construction.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
    }
}
#pragma warning restore 1591
