// The typed data set's body, which escolarDataSet.Designer.cs (the tail of two row classes) completes:
// the tables FormHorarioCompleto binds and its adapters fill, the constructor
// of HorarioDeActividadesRow, and the row-change events. Only the members that file and the form use.
#pragma warning disable 1591
namespace HorarioCompletoProfesor {
    
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlRootAttribute("escolarDataSet")]
    public partial class escolarDataSet : global::System.Data.DataSet {
        /// <summary>
        /// Typed references to the ten tables that InitClass creates and adds to the set. They let
        /// members return each table as its own class without casting Tables[name]. The fields are
        /// assigned once, during construction, and nothing here reassigns them.
        /// </summary>
        private HorarioDeMateriasDataTable tableHorarioDeMaterias;
        /// <summary>
        /// The field and the set's Tables collection point to the same instance, so rows added
        /// through either one are the same rows.
        /// </summary>
        private HorarioDeActividadesDataTable tableHorarioDeActividades;
        /// <summary>
        /// Its first 24 columns have the names and types of the parameters of
        /// ImprimeMapasDeHorariosTableAdapter.Inserta in the 004 adapters.
        /// </summary>
        private ImprimeMapasDeHorariosDataTable tableImprimeMapasDeHorarios;
        /// <summary>
        /// Holds the detailed rows of an appointment, including the substitute's key and names.
        /// </summary>
        private DetalleNombramientoProfesorDataTable tableDetalleNombramientoProfesor;
        /// <summary>
        /// Of these ten fields, only this one is exposed through a public property on the set:
        /// Imprime.
        /// </summary>
        private ImprimeDataTable tableImprime;
        /// <summary>
        /// A two-column table of clave_ciclo_escolar and periodo pairs.
        /// </summary>
        private BuscaPeriodosTableAdapterDataTable tableBuscaPeriodosTableAdapter;
        /// <summary>
        /// The professor list with names, in contrast to the three narrower lists that follow.
        /// </summary>
        private ProfesoresDataTable tableProfesores;
        /// <summary>
        /// Has a single key column, rpe_profesor.
        /// </summary>
        private Profesores_TodosDataTable tableProfesores_Todos;
        /// <summary>
        /// Has the same two columns as Profesores_TiempoCompleto, but it is a separate table class.
        /// </summary>
        private Profesores_HoraClaseDataTable tableProfesores_HoraClase;
        /// <summary>
        /// The last table added, so it sits at Tables[9].
        /// </summary>
        private Profesores_TiempoCompletoDataTable tableProfesores_TiempoCompleto;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public escolarDataSet() {
            // DataSet implements ISupportInitialize. BeginInit marks the set as initializing while
            // InitClass adds its tables.
            this.BeginInit();
            this.InitClass();
            // Ends the initializing state that BeginInit began. Work that the set defers during
            // initialization is completed here, before the constructor returns.
            this.EndInit();
        }

        /// <summary>
        /// Exposes the Imprime table. Browsable(false) keeps it out of the designer's property
        /// grid. DebuggerNonUserCode, used here and on the other members, lets the debugger step
        /// over the code when Just My Code is on.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(false)]
        public ImprimeDataTable Imprime {
            get {
                // Returns the field that InitClass set, so the value is non-null on any instance
                // built by the constructor.
                return this.tableImprime;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            // DataSetName matches the XmlRoot attribute on the class, so XML written from the set
            // uses that name as its root element.
            this.DataSetName = "escolarDataSet";
            // The XML namespace of the set's schema. XML read into the set has to use the same
            // namespace for its elements to match these tables.
            this.Namespace = "http://tempuri.org/escolarDataSet.xsd";
            // With EnforceConstraints true, any unique or foreign-key constraint added to a table
            // is checked as rows change, and a violation throws at once instead of being deferred.
            this.EnforceConstraints = true;
            // Creation order decides each table's index in Tables: HorarioDeMaterias is Tables[0],
            // HorarioDeActividades Tables[1], ImprimeMapasDeHorarios Tables[2] and
            // DetalleNombramientoProfesor Tables[3]. Code that indexes Tables by number depends on
            // this order.
            this.tableHorarioDeMaterias = new HorarioDeMateriasDataTable();
            base.Tables.Add(this.tableHorarioDeMaterias);
            this.tableHorarioDeActividades = new HorarioDeActividadesDataTable();
            base.Tables.Add(this.tableHorarioDeActividades);
            this.tableImprimeMapasDeHorarios = new ImprimeMapasDeHorariosDataTable();
            base.Tables.Add(this.tableImprimeMapasDeHorarios);
            this.tableDetalleNombramientoProfesor = new DetalleNombramientoProfesorDataTable();
            base.Tables.Add(this.tableDetalleNombramientoProfesor);
            // Imprime becomes Tables[4], and its field is what the Imprime property returns.
            this.tableImprime = new ImprimeDataTable();
            base.Tables.Add(this.tableImprime);
            // The table's name, BuscaPeriodosTableAdapter, is both its key in Tables and its XML
            // element name. It is Tables[5].
            this.tableBuscaPeriodosTableAdapter = new BuscaPeriodosTableAdapterDataTable();
            base.Tables.Add(this.tableBuscaPeriodosTableAdapter);
            // Profesores is Tables[6], Profesores_Todos Tables[7], Profesores_HoraClase Tables[8]
            // and Profesores_TiempoCompleto Tables[9].
            this.tableProfesores = new ProfesoresDataTable();
            base.Tables.Add(this.tableProfesores);
            this.tableProfesores_Todos = new Profesores_TodosDataTable();
            base.Tables.Add(this.tableProfesores_Todos);
            this.tableProfesores_HoraClase = new Profesores_HoraClaseDataTable();
            base.Tables.Add(this.tableProfesores_HoraClase);
            this.tableProfesores_TiempoCompleto = new Profesores_TiempoCompletoDataTable();
            base.Tables.Add(this.tableProfesores_TiempoCompleto);
        }

        [global::System.Serializable()]
        public partial class HorarioDeMateriasDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Seventeen columns, which take their ordinals in the order InitClass adds them, from
            /// hora_inicio at 0 to clave_materia_estatus at 16. The fields keep the column objects
            /// so they need not be looked up by name.
            /// </summary>
            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            /// <summary>
            /// dias is stored as a string, with no format enforced by the table.
            /// </summary>
            private global::System.Data.DataColumn columndias;

            private global::System.Data.DataColumn columnclave_habitat;

            /// <summary>
            /// clave_materia is a decimal in this table, while HorarioDeActividades and
            /// DetalleNombramientoProfesor hold clave_materia as a string. Copying a value between
            /// those tables therefore converts it.
            /// </summary>
            private global::System.Data.DataColumn columnclave_materia;

            private global::System.Data.DataColumn columnnombre_materia;

            /// <summary>
            /// clave_profesor is a decimal. The professor tables key on rpe_profesor instead, so
            /// the names differ even where the values are compared.
            /// </summary>
            private global::System.Data.DataColumn columnclave_profesor;

            private global::System.Data.DataColumn columnapellido_paterno_profesor;

            private global::System.Data.DataColumn columnapellido_materno_profesor;

            private global::System.Data.DataColumn columnnombre_profesor;

            private global::System.Data.DataColumn columnclave_salon;

            private global::System.Data.DataColumn columnnombre_salon;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnmateria_actividad;

            /// <summary>
            /// horas_periodo1 and horas_periodo2 are decimals, so fractional hour counts are kept
            /// exactly.
            /// </summary>
            private global::System.Data.DataColumn columnhoras_periodo1;

            private global::System.Data.DataColumn columnhoras_periodo2;

            /// <summary>
            /// clave_materia_estatus is a decimal here but a string in DetalleNombramientoProfesor.
            /// </summary>
            private global::System.Data.DataColumn columnclave_materia_estatus;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeMateriasDataTable() {
                this.TableName = "HorarioDeMaterias";
                // The DataTable form of ISupportInitialize. It brackets the column setup the same
                // way the data set brackets its tables.
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                // When a data adapter fills the table, result columns are matched to these columns
                // by name. A value in a matched column has to convert to the declared type,
                // decimal for hora_inicio and hora_final, or the load fails.
                this.columnhora_inicio = new global::System.Data.DataColumn("hora_inicio", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_inicio);
                this.columnhora_final = new global::System.Data.DataColumn("hora_final", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_final);
                this.columndias = new global::System.Data.DataColumn("dias", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
                this.columnclave_habitat = new global::System.Data.DataColumn("clave_habitat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                this.columnclave_materia = new global::System.Data.DataColumn("clave_materia", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_materia);
                this.columnnombre_materia = new global::System.Data.DataColumn("nombre_materia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia);
                // A decimal column, so a professor key loaded here compares with the decimal
                // rpe_profesor of other tables without a type change.
                this.columnclave_profesor = new global::System.Data.DataColumn("clave_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_profesor);
                this.columnapellido_paterno_profesor = new global::System.Data.DataColumn("apellido_paterno_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno_profesor);
                this.columnapellido_materno_profesor = new global::System.Data.DataColumn("apellido_materno_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno_profesor);
                this.columnnombre_profesor = new global::System.Data.DataColumn("nombre_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_profesor);
                this.columnclave_salon = new global::System.Data.DataColumn("clave_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_salon);
                this.columnnombre_salon = new global::System.Data.DataColumn("nombre_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_salon);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                // materia_actividad is a plain string column, with no list of allowed values
                // enforced here.
                this.columnmateria_actividad = new global::System.Data.DataColumn("materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmateria_actividad);
                this.columnhoras_periodo1 = new global::System.Data.DataColumn("horas_periodo1", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo1);
                this.columnhoras_periodo2 = new global::System.Data.DataColumn("horas_periodo2", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo2);
                this.columnclave_materia_estatus = new global::System.Data.DataColumn("clave_materia_estatus", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_materia_estatus);
            }
        }
        
        [global::System.Serializable()]
        public partial class HorarioDeActividadesDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Sixteen columns: the names of HorarioDeMaterias without clave_materia_estatus. They
            /// are added in a different order, starting with clave_profesor at ordinal 0, so the
            /// two tables' ordinals do not line up.
            /// </summary>
            private global::System.Data.DataColumn columnclave_profesor;

            private global::System.Data.DataColumn columnclave_salon;

            private global::System.Data.DataColumn columndias;

            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            private global::System.Data.DataColumn columnnombre_profesor;

            private global::System.Data.DataColumn columnapellido_paterno_profesor;

            private global::System.Data.DataColumn columnapellido_materno_profesor;

            private global::System.Data.DataColumn columnnombre_salon;

            private global::System.Data.DataColumn columnclave_habitat;

            /// <summary>
            /// clave_materia is a string here, unlike the decimal column of the same name in
            /// HorarioDeMaterias.
            /// </summary>
            private global::System.Data.DataColumn columnclave_materia;

            private global::System.Data.DataColumn columnnombre_materia;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnmateria_actividad;

            private global::System.Data.DataColumn columnhoras_periodo1;

            private global::System.Data.DataColumn columnhoras_periodo2;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeActividadesDataTable() {
                this.TableName = "HorarioDeActividades";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            /// <summary>
            /// Returns the column object that InitClass created, so callers can read row[column] or
            /// bind to it without a name lookup. The field is set by the constructor, so the value
            /// is never null on a constructed table.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn apellido_materno_profesorColumn {
                get {
                    return this.columnapellido_materno_profesor;
                }
            }

            /// <summary>
            /// Gives direct access to clave_grupo, the column at ordinal 12.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_grupoColumn {
                get {
                    return this.columnclave_grupo;
                }
            }

            /// <summary>
            /// Gives direct access to materia_actividad, the column at ordinal 13, just before the
            /// two hour columns.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn materia_actividadColumn {
                get {
                    return this.columnmateria_actividad;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnclave_profesor = new global::System.Data.DataColumn("clave_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_profesor);
                this.columnclave_salon = new global::System.Data.DataColumn("clave_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_salon);
                this.columndias = new global::System.Data.DataColumn("dias", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
                this.columnhora_inicio = new global::System.Data.DataColumn("hora_inicio", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_inicio);
                this.columnhora_final = new global::System.Data.DataColumn("hora_final", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_final);
                this.columnnombre_profesor = new global::System.Data.DataColumn("nombre_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_profesor);
                this.columnapellido_paterno_profesor = new global::System.Data.DataColumn("apellido_paterno_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno_profesor);
                this.columnapellido_materno_profesor = new global::System.Data.DataColumn("apellido_materno_profesor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno_profesor);
                this.columnnombre_salon = new global::System.Data.DataColumn("nombre_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_salon);
                this.columnclave_habitat = new global::System.Data.DataColumn("clave_habitat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                // Declared as a string, so a numeric key from the database is stored as its text
                // form.
                this.columnclave_materia = new global::System.Data.DataColumn("clave_materia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_materia);
                this.columnnombre_materia = new global::System.Data.DataColumn("nombre_materia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnmateria_actividad = new global::System.Data.DataColumn("materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmateria_actividad);
                // The two hour columns are decimal, matching HorarioDeMaterias.
                this.columnhoras_periodo1 = new global::System.Data.DataColumn("horas_periodo1", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo1);
                this.columnhoras_periodo2 = new global::System.Data.DataColumn("horas_periodo2", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo2);
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new HorarioDeActividadesRow(builder);
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(HorarioDeActividadesRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class ImprimeMapasDeHorariosDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Thirty-four columns. Ordinals 0 to 23 are id through horario21, the same set that
            /// Inserta sends. Ordinals 24 to 33, clave_habitat through motivo, have no counterpart
            /// among those parameters.
            /// </summary>
            private global::System.Data.DataColumn columnid;

            private global::System.Data.DataColumn columnclave_ciclo_escolar;

            /// <summary>
            /// clave_ciclo_escolar and periodo are strings, as they are in every table here that
            /// carries them.
            /// </summary>
            private global::System.Data.DataColumn columnperiodo;

            private global::System.Data.DataColumn columnrpe_profesor;

            /// <summary>
            /// horas_esta_propuesta, horas_definitivas and diferencia_horas are strings, so any
            /// number in them arrives as text and has to be parsed before arithmetic.
            /// </summary>
            private global::System.Data.DataColumn columnhoras_esta_propuesta;

            private global::System.Data.DataColumn columndesc_periodo;

            private global::System.Data.DataColumn columnnombre_profesor;

            private global::System.Data.DataColumn columnhoras_definitivas;

            private global::System.Data.DataColumn columndiferencia_horas;

            /// <summary>
            /// horario07 through horario21 are fifteen string columns, one for each two-digit
            /// suffix from 07 to 21, all declared the same way.
            /// </summary>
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

            private global::System.Data.DataColumn columnclave_habitat;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnnombre_materia_actividad;

            private global::System.Data.DataColumn columndias;

            /// <summary>
            /// hora_inicio and hora_final are decimal, unlike the string horario columns next to
            /// them.
            /// </summary>
            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            private global::System.Data.DataColumn columnclave_salon;

            /// <summary>
            /// tipo_nombramiento, nombre_sustituye and motivo are strings that accept DBNull like
            /// every other column.
            /// </summary>
            private global::System.Data.DataColumn columntipo_nombramiento;

            private global::System.Data.DataColumn columnnombre_sustituye;

            private global::System.Data.DataColumn columnmotivo;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosDataTable() {
                this.TableName = "ImprimeMapasDeHorarios";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn idColumn {
                get {
                    return this.columnid;
                }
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
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horas_esta_propuestaColumn {
                get {
                    return this.columnhoras_esta_propuesta;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn desc_periodoColumn {
                get {
                    return this.columndesc_periodo;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_profesorColumn {
                get {
                    return this.columnnombre_profesor;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horas_definitivasColumn {
                get {
                    return this.columnhoras_definitivas;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn diferencia_horasColumn {
                get {
                    return this.columndiferencia_horas;
                }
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
            public global::System.Data.DataColumn horario10Column {
                get {
                    return this.columnhorario10;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario11Column {
                get {
                    return this.columnhorario11;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario12Column {
                get {
                    return this.columnhorario12;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario13Column {
                get {
                    return this.columnhorario13;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario14Column {
                get {
                    return this.columnhorario14;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario15Column {
                get {
                    return this.columnhorario15;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario16Column {
                get {
                    return this.columnhorario16;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario17Column {
                get {
                    return this.columnhorario17;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario18Column {
                get {
                    return this.columnhorario18;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario19Column {
                get {
                    return this.columnhorario19;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario20Column {
                get {
                    return this.columnhorario20;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horario21Column {
                get {
                    return this.columnhorario21;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_habitatColumn {
                get {
                    return this.columnclave_habitat;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_grupoColumn {
                get {
                    return this.columnclave_grupo;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_materia_actividadColumn {
                get {
                    return this.columnnombre_materia_actividad;
                }
            }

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
            public global::System.Data.DataColumn clave_salonColumn {
                get {
                    return this.columnclave_salon;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn tipo_nombramientoColumn {
                get {
                    return this.columntipo_nombramiento;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_sustituyeColumn {
                get {
                    return this.columnnombre_sustituye;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn motivoColumn {
                get {
                    return this.columnmotivo;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                // Declared as long, so a value loaded or set here has to convert to Int64.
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
                // The ten columns from here on continue after horario21, starting at ordinal 24.
                this.columnclave_habitat = new global::System.Data.DataColumn("clave_habitat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnnombre_materia_actividad = new global::System.Data.DataColumn("nombre_materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia_actividad);
                this.columndias = new global::System.Data.DataColumn("dias", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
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
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new ImprimeMapasDeHorariosRow(builder);
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(ImprimeMapasDeHorariosRow);
            }
        }
        
        [global::System.Serializable()]
        public partial class DetalleNombramientoProfesorDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Twenty-one columns, from dias at ordinal 0 to clave_materia_estatus at 20.
            /// </summary>
            private global::System.Data.DataColumn columndias;

            private global::System.Data.DataColumn columnhora_inicio;

            private global::System.Data.DataColumn columnhora_final;

            /// <summary>
            /// clave_materia is a string, as it is in HorarioDeActividades.
            /// </summary>
            private global::System.Data.DataColumn columnclave_materia;

            private global::System.Data.DataColumn columnclave_grupo;

            private global::System.Data.DataColumn columnclave_habitat;

            private global::System.Data.DataColumn columnnombre_materia_actividad;

            private global::System.Data.DataColumn columnclave_salon;

            private global::System.Data.DataColumn columnnombre_salon;

            private global::System.Data.DataColumn columnmateria_actividad;

            /// <summary>
            /// rpe_profesor is a decimal, so it can be compared with the professor tables without
            /// conversion.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor;

            private global::System.Data.DataColumn columnclave_ciclo_escolar;

            private global::System.Data.DataColumn columnperiodo;

            /// <summary>
            /// horas_por_semana is a string, like the hour columns of ImprimeMapasDeHorarios.
            /// </summary>
            private global::System.Data.DataColumn columnhoras_por_semana;

            private global::System.Data.DataColumn columntipo_nombramiento;

            /// <summary>
            /// rpe_profesor_sustituye is a decimal. Since DBNull is allowed, a row without a
            /// substitute keeps DBNull in this column.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor_sustituye;

            /// <summary>
            /// The substitute's name is split into three strings here, while ImprimeMapasDeHorarios
            /// and Imprime carry only nombre_sustituye.
            /// </summary>
            private global::System.Data.DataColumn columnnombre_sustituye;

            private global::System.Data.DataColumn columnapellido_paterno_sustituye;

            private global::System.Data.DataColumn columnapellido_materno_sustituye;

            private global::System.Data.DataColumn columnmotivo;

            /// <summary>
            /// clave_materia_estatus is a string here but a decimal in HorarioDeMaterias, so moving
            /// the value between the two tables converts it.
            /// </summary>
            private global::System.Data.DataColumn columnclave_materia_estatus;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorDataTable() {
                this.TableName = "DetalleNombramientoProfesor";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columndias = new global::System.Data.DataColumn("dias", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
                this.columnhora_inicio = new global::System.Data.DataColumn("hora_inicio", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_inicio);
                this.columnhora_final = new global::System.Data.DataColumn("hora_final", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_final);
                this.columnclave_materia = new global::System.Data.DataColumn("clave_materia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_materia);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnclave_habitat = new global::System.Data.DataColumn("clave_habitat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                this.columnnombre_materia_actividad = new global::System.Data.DataColumn("nombre_materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia_actividad);
                this.columnclave_salon = new global::System.Data.DataColumn("clave_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_salon);
                this.columnnombre_salon = new global::System.Data.DataColumn("nombre_salon", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_salon);
                this.columnmateria_actividad = new global::System.Data.DataColumn("materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmateria_actividad);
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnclave_ciclo_escolar = new global::System.Data.DataColumn("clave_ciclo_escolar", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new global::System.Data.DataColumn("periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
                this.columnhoras_por_semana = new global::System.Data.DataColumn("horas_por_semana", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_por_semana);
                this.columntipo_nombramiento = new global::System.Data.DataColumn("tipo_nombramiento", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columntipo_nombramiento);
                this.columnrpe_profesor_sustituye = new global::System.Data.DataColumn("rpe_profesor_sustituye", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor_sustituye);
                this.columnnombre_sustituye = new global::System.Data.DataColumn("nombre_sustituye", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_sustituye);
                this.columnapellido_paterno_sustituye = new global::System.Data.DataColumn("apellido_paterno_sustituye", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno_sustituye);
                this.columnapellido_materno_sustituye = new global::System.Data.DataColumn("apellido_materno_sustituye", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno_sustituye);
                this.columnmotivo = new global::System.Data.DataColumn("motivo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmotivo);
                this.columnclave_materia_estatus = new global::System.Data.DataColumn("clave_materia_estatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_materia_estatus);
            }
        }
        
        [global::System.Serializable()]
        public partial class ImprimeDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Thirty-seven columns. The first 34 are those of ImprimeMapasDeHorarios, with the
            /// same names, types and order. fotografia, facultad and id_dependencia follow at
            /// ordinals 34, 35 and 36, so a row can be copied between the two tables by position
            /// for ordinals 0 to 33.
            /// </summary>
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

            /// <summary>
            /// fotografia holds raw bytes rather than text.
            /// </summary>
            private global::System.Data.DataColumn columnfotografia;

            /// <summary>
            /// facultad is a string at ordinal 35.
            /// </summary>
            private global::System.Data.DataColumn columnfacultad;

            private global::System.Data.DataColumn columnid_dependencia;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeDataTable() {
                this.TableName = "Imprime";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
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
                this.columnclave_habitat = new global::System.Data.DataColumn("clave_habitat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnnombre_materia_actividad = new global::System.Data.DataColumn("nombre_materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia_actividad);
                this.columndias = new global::System.Data.DataColumn("dias", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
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
                // Typed byte[], so a binary result column loads as a byte array, and a row without
                // a photo holds DBNull. Code reading the column has to check for DBNull before
                // casting.
                this.columnfotografia = new global::System.Data.DataColumn("fotografia", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnfotografia);
                this.columnfacultad = new global::System.Data.DataColumn("facultad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnfacultad);
                this.columnid_dependencia = new global::System.Data.DataColumn("id_dependencia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnid_dependencia);
            }
        }
        
        [global::System.Serializable()]
        public partial class BuscaPeriodosTableAdapterDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Two string columns, clave_ciclo_escolar and periodo. They are the pair of names that
            /// several other tables and the 004 procedures also use.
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

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnclave_ciclo_escolar = new global::System.Data.DataColumn("clave_ciclo_escolar", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new global::System.Data.DataColumn("periodo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
            }
        }
        
        [global::System.Serializable()]
        public partial class ProfesoresDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Four columns. The names here are nombre, apellido_paterno and apellido_materno,
            /// without the _profesor suffix used in HorarioDeMaterias, so code mapping between the
            /// two tables has to rename the columns.
            /// </summary>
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
        }
        
        [global::System.Serializable()]
        public partial class Profesores_TodosDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Holds only rpe_profesor. When a data adapter fills the table with its default
            /// MissingSchemaAction.Add, any other result columns are added to the table at load
            /// time.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public Profesores_TodosDataTable() {
                this.TableName = "Profesores_Todos";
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
        public partial class Profesores_HoraClaseDataTable : global::System.Data.DataTable {

            /// <summary>
            /// Two decimal columns, rpe_profesor and clave_percepcion. The shape is the same as
            /// Profesores_TiempoCompleto, but the class is separate, so one cannot stand in for the
            /// other where the typed table is expected.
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
            /// The same two decimal columns as Profesores_HoraClase.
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

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnclave_percepcion = new global::System.Data.DataColumn("clave_percepcion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_percepcion);
            }
        }
        
        public partial class HorarioDeActividadesRow {
            
            /// <summary>
            /// Caches the typed table, so the row's members can reach its column objects without
            /// casting this.Table each time.
            /// </summary>
            private HorarioDeActividadesDataTable tableHorarioDeActividades;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal HorarioDeActividadesRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // The builder belongs to the table that is creating the row. For rows created by
                // HorarioDeActividadesDataTable, Table is therefore that table and the cast
                // succeeds.
                this.tableHorarioDeActividades = ((HorarioDeActividadesDataTable)(this.Table));
            }
        }
        
    }
}
#pragma warning restore 1591
