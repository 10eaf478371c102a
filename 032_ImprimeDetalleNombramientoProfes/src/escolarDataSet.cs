/*
 * Defines an in-memory, strongly typed DataSet with two tables. One table holds one schedule entry
 * per row, together with its substitution fields. The other holds one professor per row, with two
 * decimal hour totals and a name. Each table creates its columns, null rules and maximum lengths
 * in InitClass. InitVars looks those columns up again by name after Clone (and, for Profesores,
 * after deserialization) so the typed column properties match the columns the table actually
 * holds. NewRowFromBuilder makes every new row the typed row class, the OnRow* overrides re-raise
 * the base row events as typed events, and GetTypedTableSchema registers the DataSet schema in the
 * caller's schema set.
 */
namespace ImprimeDetalleNombramientoProfesor {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class escolarDataSet : global::System.Data.DataSet {
        
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class DetalleNombramientoProfesorDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
            /// <summary>
            /// Returns the field that InitVars fills by name. After Clone it refers to the clone's
            /// own column, because Clone calls InitVars. periodo holds non-null strings of at most
            /// 2 characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn periodoColumn {
                get {
                    return this.columnperiodo;
                }
            }
            
            /// <summary>
            /// horas_por_semana is stored as text, not a number, may be DBNull, and holds at most 2
            /// characters. So 40 fits, but 4.5 (three characters) does not.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horas_por_semanaColumn {
                get {
                    return this.columnhoras_por_semana;
                }
            }
            
            /// <summary>
            /// tipo_nombramiento is a non-null string of up to 80 characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn tipo_nombramientoColumn {
                get {
                    return this.columntipo_nombramiento;
                }
            }
            
            /// <summary>
            /// rpe_profesor_sustituye is a decimal with AllowDBNull false, so every row must carry
            /// a value here, whether or not the other substitution text is filled in.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesor_sustituyeColumn {
                get {
                    return this.columnrpe_profesor_sustituye;
                }
            }
            
            /// <summary>
            /// nombre_sustituye is non-null and capped at 30 characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_sustituyeColumn {
                get {
                    return this.columnnombre_sustituye;
                }
            }
            
            /// <summary>
            /// apellido_paterno_sustituye is non-null and capped at 30 characters, unlike the
            /// maternal surname column below, which accepts DBNull.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn apellido_paterno_sustituyeColumn {
                get {
                    return this.columnapellido_paterno_sustituye;
                }
            }
            
            /// <summary>
            /// apellido_materno_sustituye may be DBNull; non-null values are limited to 30
            /// characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn apellido_materno_sustituyeColumn {
                get {
                    return this.columnapellido_materno_sustituye;
                }
            }
            
            /// <summary>
            /// motivo may be DBNull and is limited to 100 characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn motivoColumn {
                get {
                    return this.columnmotivo;
                }
            }
            
            /// <summary>
            /// clave_materia_estatus may be DBNull and is limited to 2 characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_materia_estatusColumn {
                get {
                    return this.columnclave_materia_estatus;
                }
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked Deleted that stay in the
            /// collection until AcceptChanges. It can therefore exceed the number of live rows.
            /// Browsable(false) keeps it out of designer property grids.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the base row to the typed row; the cast holds for rows built through NewRow,
            /// because NewRowFromBuilder creates the typed class. An index outside 0 to Count-1
            /// throws from the Rows collection.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorRow this[int index] {
                get {
                    return ((DetalleNombramientoProfesorRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Each typed event is stored in the field named after it, and each OnRow* override
            /// raises the field of its own event. Changing any of these pairings would raise the
            /// wrong event.
            /// </summary>
            public event DetalleNombramientoProfesorRowChangeEventHandler DetalleNombramientoProfesorRowChanging {
                add {
                    this.detalleNombramientoProfesorRowChanging += value;
                }
                remove {
                    this.detalleNombramientoProfesorRowChanging -= value;
                }
            }
            
            /// <summary>
            /// Invoked from OnRowChanged after any handlers on the plain RowChanged event have run.
            /// </summary>
            public event DetalleNombramientoProfesorRowChangeEventHandler DetalleNombramientoProfesorRowChanged {
                add {
                    this.detalleNombramientoProfesorRowChanged += value;
                }
                remove {
                    this.detalleNombramientoProfesorRowChanged -= value;
                }
            }
            
            /// <summary>
            /// Invoked from OnRowDeleting, before the row's state changes, so handlers can still
            /// read its current values.
            /// </summary>
            public event DetalleNombramientoProfesorRowChangeEventHandler DetalleNombramientoProfesorRowDeleting {
                add {
                    this.detalleNombramientoProfesorRowDeleting += value;
                }
                remove {
                    this.detalleNombramientoProfesorRowDeleting -= value;
                }
            }
            
            /// <summary>
            /// Invoked from OnRowDeleted once the row is marked deleted.
            /// </summary>
            public event DetalleNombramientoProfesorRowChangeEventHandler DetalleNombramientoProfesorRowDeleted {
                add {
                    this.detalleNombramientoProfesorRowDeleted += value;
                }
                remove {
                    this.detalleNombramientoProfesorRowDeleted -= value;
                }
            }
            
            /// <summary>
            /// Takes a row obtained from NewDetalleNombramientoProfesorRow. Rows.Add throws if the
            /// row already belongs to a table, and a DBNull left in a non-null column such as dias
            /// is rejected at this point.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddDetalleNombramientoProfesorRow(DetalleNombramientoProfesorRow row) {
                this.Rows.Add(row);
            }
            
            /// <summary>
            /// Fills a new row from 21 values by position. ItemArray assigns element i to column i,
            /// so the argument order must match the order in which InitClass adds the columns, from
            /// dias to clave_materia_estatus. Swapping two arguments of the same type, such as
            /// hora_inicio and hora_final, stores them in each other's columns without any error.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorRow AddDetalleNombramientoProfesorRow(string dias, decimal hora_inicio, decimal hora_final, string clave_materia, string clave_grupo, string clave_habitat, string nombre_materia_actividad, string clave_salon, string nombre_salon, string materia_actividad, decimal rpe_profesor, string clave_ciclo_escolar, string periodo, string horas_por_semana, string tipo_nombramiento, decimal rpe_profesor_sustituye, string nombre_sustituye, string apellido_paterno_sustituye, string apellido_materno_sustituye, string motivo, string clave_materia_estatus) {
                DetalleNombramientoProfesorRow rowDetalleNombramientoProfesorRow = ((DetalleNombramientoProfesorRow)(this.NewRow()));
                // A null string in this array is rejected for columns with AllowDBNull false, for
                // example nombre_sustituye. The decimal arguments cannot be null, so decimal
                // columns always receive a value.
                object[] columnValuesArray = new object[] {
                        dias,
                        hora_inicio,
                        hora_final,
                        clave_materia,
                        clave_grupo,
                        clave_habitat,
                        nombre_materia_actividad,
                        clave_salon,
                        nombre_salon,
                        materia_actividad,
                        rpe_profesor,
                        clave_ciclo_escolar,
                        periodo,
                        horas_por_semana,
                        tipo_nombramiento,
                        rpe_profesor_sustituye,
                        nombre_sustituye,
                        apellido_paterno_sustituye,
                        apellido_materno_sustituye,
                        motivo,
                        clave_materia_estatus};
                // Assigns all 21 values in one call. A string longer than its column's MaxLength
                // is rejected, for example an eight-character dias against its limit of 7.
                rowDetalleNombramientoProfesorRow.ItemArray = columnValuesArray;
                // Adding raises the base RowChanging and RowChanged with action Add. These reach
                // the typed events through the overrides below.
                this.Rows.Add(rowDetalleNombramientoProfesorRow);
                return rowDetalleNombramientoProfesorRow;
            }
            
            /// <summary>
            /// Yields the rows as object; a foreach that declares DetalleNombramientoProfesorRow as
            /// its loop variable casts each one.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            /// <summary>
            /// base.Clone obtains the new table through CreateInstance and gives it its own copy of
            /// the columns, with no rows. InitVars must then look the columns up again; otherwise
            /// the clone's typed column properties would not refer to the columns it holds.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                DetalleNombramientoProfesorDataTable cln = ((DetalleNombramientoProfesorDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            /// <summary>
            /// Lets DataTable's Clone produce this typed class instead of a plain DataTable; the
            /// cast in Clone depends on that.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new DetalleNombramientoProfesorDataTable();
            }
            
            /// <summary>
            /// The DataColumnCollection name lookup returns null for an unknown name. So a name
            /// that differs from the one used in InitClass leaves its field null, and nothing
            /// throws here.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columndias = base.Columns["dias"];
                this.columnhora_inicio = base.Columns["hora_inicio"];
                this.columnhora_final = base.Columns["hora_final"];
                this.columnclave_materia = base.Columns["clave_materia"];
                this.columnclave_grupo = base.Columns["clave_grupo"];
                this.columnclave_habitat = base.Columns["clave_habitat"];
                this.columnnombre_materia_actividad = base.Columns["nombre_materia_actividad"];
                this.columnclave_salon = base.Columns["clave_salon"];
                this.columnnombre_salon = base.Columns["nombre_salon"];
                this.columnmateria_actividad = base.Columns["materia_actividad"];
                this.columnrpe_profesor = base.Columns["rpe_profesor"];
                this.columnclave_ciclo_escolar = base.Columns["clave_ciclo_escolar"];
                this.columnperiodo = base.Columns["periodo"];
                this.columnhoras_por_semana = base.Columns["horas_por_semana"];
                this.columntipo_nombramiento = base.Columns["tipo_nombramiento"];
                this.columnrpe_profesor_sustituye = base.Columns["rpe_profesor_sustituye"];
                this.columnnombre_sustituye = base.Columns["nombre_sustituye"];
                this.columnapellido_paterno_sustituye = base.Columns["apellido_paterno_sustituye"];
                this.columnapellido_materno_sustituye = base.Columns["apellido_materno_sustituye"];
                this.columnmotivo = base.Columns["motivo"];
                this.columnclave_materia_estatus = base.Columns["clave_materia_estatus"];
            }
            
            /// <summary>
            /// Adds the 21 columns in the exact order that AddDetalleNombramientoProfesorRow relies
            /// on, then sets null rules and lengths once all columns exist. MappingType.Element
            /// writes each column as a child element when the table is serialized to XML.
            /// </summary>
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
                // Six columns are left with the default AllowDBNull true: rpe_profesor,
                // clave_materia, horas_por_semana, apellido_materno_sustituye, motivo and
                // clave_materia_estatus. Every other column rejects DBNull.
                this.columndias.AllowDBNull = false;
                this.columndias.MaxLength = 7;
                this.columnhora_inicio.AllowDBNull = false;
                this.columnhora_final.AllowDBNull = false;
                this.columnclave_materia.MaxLength = 5;
                this.columnclave_grupo.AllowDBNull = false;
                this.columnclave_grupo.MaxLength = 3;
                this.columnclave_habitat.AllowDBNull = false;
                this.columnclave_habitat.MaxLength = 5;
                this.columnnombre_materia_actividad.AllowDBNull = false;
                this.columnnombre_materia_actividad.MaxLength = 140;
                this.columnclave_salon.AllowDBNull = false;
                this.columnclave_salon.MaxLength = 5;
                this.columnnombre_salon.AllowDBNull = false;
                this.columnnombre_salon.MaxLength = 50;
                this.columnmateria_actividad.AllowDBNull = false;
                this.columnmateria_actividad.MaxLength = 11;
                this.columnclave_ciclo_escolar.AllowDBNull = false;
                this.columnclave_ciclo_escolar.MaxLength = 9;
                this.columnperiodo.AllowDBNull = false;
                this.columnperiodo.MaxLength = 2;
                this.columnhoras_por_semana.MaxLength = 2;
                this.columntipo_nombramiento.AllowDBNull = false;
                this.columntipo_nombramiento.MaxLength = 80;
                this.columnrpe_profesor_sustituye.AllowDBNull = false;
                this.columnnombre_sustituye.AllowDBNull = false;
                this.columnnombre_sustituye.MaxLength = 30;
                this.columnapellido_paterno_sustituye.AllowDBNull = false;
                this.columnapellido_paterno_sustituye.MaxLength = 30;
                this.columnapellido_materno_sustituye.MaxLength = 30;
                this.columnmotivo.MaxLength = 100;
                this.columnclave_materia_estatus.MaxLength = 2;
            }
            
            /// <summary>
            /// Returns a detached row shaped like this table. Its values start as DBNull, because
            /// no DefaultValue is set in InitClass, so non-null columns must be filled before the
            /// row is passed to AddDetalleNombramientoProfesorRow.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DetalleNombramientoProfesorRow NewDetalleNombramientoProfesorRow() {
                return ((DetalleNombramientoProfesorRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable calls this for every new row, which is what makes the casts in the
            /// indexer, the factory methods and the event overrides hold.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new DetalleNombramientoProfesorRow(builder);
            }
            
            /// <summary>
            /// Tells DataTable which row class to use when it creates arrays of rows for this
            /// table.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(DetalleNombramientoProfesorRow);
            }
            
            /// <summary>
            /// Calls the base first, so plain RowChanged handlers run before the typed ones. The
            /// null check skips the typed event when nobody subscribed. e.Action tells the handler
            /// which kind of change happened, such as Add, Change or Commit.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.detalleNombramientoProfesorRowChanged != null)) {
                    this.detalleNombramientoProfesorRowChanged(this, new DetalleNombramientoProfesorRowChangeEvent(((DetalleNombramientoProfesorRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Same order as OnRowChanged. An exception thrown by a handler propagates to the code
            /// that made the change.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.detalleNombramientoProfesorRowChanging != null)) {
                    this.detalleNombramientoProfesorRowChanging(this, new DetalleNombramientoProfesorRowChangeEvent(((DetalleNombramientoProfesorRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// By now the row is marked deleted, so its current values can no longer be read; a
            /// handler has to ask for DataRowVersion.Original, where that version exists.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.detalleNombramientoProfesorRowDeleted != null)) {
                    this.detalleNombramientoProfesorRowDeleted(this, new DetalleNombramientoProfesorRowChangeEvent(((DetalleNombramientoProfesorRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Runs while the row is still intact, so this is the point at which a handler can read
            /// its current values.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.detalleNombramientoProfesorRowDeleting != null)) {
                    this.detalleNombramientoProfesorRowDeleting(this, new DetalleNombramientoProfesorRowChangeEvent(((DetalleNombramientoProfesorRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Rows.Remove deletes the row and accepts that deletion at once, unlike
            /// DataRow.Delete, which only marks it. So the table keeps no Deleted row to report
            /// later.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveDetalleNombramientoProfesorRow(DetalleNombramientoProfesorRow row) {
                this.Rows.Remove(row);
            }
            
            /// <summary>
            /// Builds a complex type for this table: any number of XML Schema elements, followed by
            /// diffgram content, plus fixed attributes naming the DataSet namespace and this table
            /// type. As a side effect, the DataSet's full schema is added to xs unless a matching
            /// one is already there.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                // A fresh escolarDataSet supplies both the namespace for the fixed attribute and
                // the full schema that is compared or added below.
                escolarDataSet ds = new escolarDataSet();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                // MinOccurs 0 with MaxOccurs decimal.MaxValue is how XmlSchemaAny expresses zero
                // to unbounded. The diffgram item below keeps the default MaxOccurs of 1, with
                // MinOccurs 1.
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "DetalleNombramientoProfesorDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                // When xs already has schemas for the same target namespace, each one is
                // serialized and compared byte by byte with the DataSet schema, and a match
                // returns early without adding a duplicate.
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            // s2 is reused for every candidate, so it is truncated first;
                            // otherwise a shorter schema would leave stale bytes from the previous
                            // one.
                            s2.SetLength(0);
                            schema.Write(s2);
                            // Comparing lengths first skips the byte loop for most mismatches.
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                // Reads both streams in step and stops at the first differing
                                // byte. For two 500-byte schemas that first differ at byte 200,
                                // Position stops at 200, the check below fails, and the next
                                // schema is tried. When all bytes match, Position reaches 500 and
                                // the type is returned.
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                if ((s1.Position == s1.Length)) {
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        // Runs both on the early return from inside the loop and when the loop
                        // finishes without a match.
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                // Reached when xs had no schema for this namespace, or none that compared equal.
                xs.Add(dsSchema);
                return type;
            }
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class ProfesoresDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
            /// <summary>
            /// Set by InitClass during construction and set again by InitVars after deserialization
            /// or Clone; the typed properties simply return these fields.
            /// </summary>
            private global::System.Data.DataColumn columnrpe_profesor;
            
            private global::System.Data.DataColumn columnhoras_periodo1;
            
            private global::System.Data.DataColumn columnhoras_periodo2;
            
            private global::System.Data.DataColumn columnnombre;
            
            private global::System.Data.DataColumn columnapellido_paterno;
            
            private global::System.Data.DataColumn columnapellido_materno;
            
            /// <summary>
            /// BeginInit and EndInit wrap InitClass, so the columns and constraints are set up as
            /// one initialization before the table is used.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresDataTable() {
                this.TableName = "Profesores";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            /// <summary>
            /// Copies table-level settings, but no columns or rows, from an existing table. The
            /// source must belong to a DataSet, since table.DataSet is dereferenced. CaseSensitive,
            /// Locale and Namespace are copied only where the source differs from its DataSet, so
            /// otherwise this table keeps inheriting them from the DataSet it joins.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ProfesoresDataTable(global::System.Data.DataTable table) {
                this.TableName = table.TableName;
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // Locales are compared by their names; for example, es-MX against en-US counts as
                // different, and the table's own Locale is kept.
                if ((table.Locale.ToString() != table.DataSet.Locale.ToString())) {
                    this.Locale = table.Locale;
                }
                if ((table.Namespace != table.DataSet.Namespace)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }
            
            /// <summary>
            /// The base constructor restores columns and rows from the serialized data. InitVars
            /// then binds the cached fields to those columns by name; InitClass is not called, so
            /// no duplicate columns are created.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected ProfesoresDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
            }
            
            /// <summary>
            /// rpe_profesor is a decimal that must not be DBNull.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn rpe_profesorColumn {
                get {
                    return this.columnrpe_profesor;
                }
            }
            
            /// <summary>
            /// Both hour columns are non-null decimals; AddProfesoresRow takes horas_periodo1
            /// before horas_periodo2.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horas_periodo1Column {
                get {
                    return this.columnhoras_periodo1;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn horas_periodo2Column {
                get {
                    return this.columnhoras_periodo2;
                }
            }
            
            /// <summary>
            /// nombre is required and capped at 30 characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombreColumn {
                get {
                    return this.columnnombre;
                }
            }
            
            /// <summary>
            /// Both surname columns accept DBNull and are capped at 30 characters.
            /// </summary>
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
            
            /// <summary>
            /// Includes rows marked Deleted until AcceptChanges removes them.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index outside 0 to Count-1; the cast holds because NewRowFromBuilder
            /// creates ProfesoresRow instances.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresRow this[int index] {
                get {
                    return ((ProfesoresRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Field-like events; the OnRow* overrides below test them for null and invoke them
            /// directly.
            /// </summary>
            public event ProfesoresRowChangeEventHandler ProfesoresRowChanging;
            
            public event ProfesoresRowChangeEventHandler ProfesoresRowChanged;
            
            public event ProfesoresRowChangeEventHandler ProfesoresRowDeleting;
            
            public event ProfesoresRowChangeEventHandler ProfesoresRowDeleted;
            
            /// <summary>
            /// The row should come from NewProfesoresRow. Adding a row that belongs to another
            /// table, or one with DBNull in nombre or a decimal column, throws.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddProfesoresRow(ProfesoresRow row) {
                this.Rows.Add(row);
            }
            
            /// <summary>
            /// Values go to columns by position, in InitClass order. AddProfesoresRow(5, 20, 0,
            /// ...) stores 20 in horas_periodo1 and 0 in horas_periodo2; swapping the three decimal
            /// arguments would go unnoticed.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresRow AddProfesoresRow(decimal rpe_profesor, decimal horas_periodo1, decimal horas_periodo2, string nombre, string apellido_paterno, string apellido_materno) {
                ProfesoresRow rowProfesoresRow = ((ProfesoresRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        rpe_profesor,
                        horas_periodo1,
                        horas_periodo2,
                        nombre,
                        apellido_paterno,
                        apellido_materno};
                rowProfesoresRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowProfesoresRow);
                return rowProfesoresRow;
            }
            
            /// <summary>
            /// Yields the rows as object, in the order of the Rows collection.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            /// <summary>
            /// Without InitVars, the clone's cached column fields would not refer to the columns
            /// that base.Clone copied into it.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                ProfesoresDataTable cln = ((ProfesoresDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            /// <summary>
            /// Required so that base.Clone returns a ProfesoresDataTable, which the cast in Clone
            /// expects.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new ProfesoresDataTable();
            }
            
            /// <summary>
            /// Each name must match the one given in InitClass; an unknown name leaves its field
            /// null.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnrpe_profesor = base.Columns["rpe_profesor"];
                this.columnhoras_periodo1 = base.Columns["horas_periodo1"];
                this.columnhoras_periodo2 = base.Columns["horas_periodo2"];
                this.columnnombre = base.Columns["nombre"];
                this.columnapellido_paterno = base.Columns["apellido_paterno"];
                this.columnapellido_materno = base.Columns["apellido_materno"];
            }
            
            /// <summary>
            /// Adds six columns in the order AddProfesoresRow relies on. The three decimals and
            /// nombre must be non-null; both surnames may be DBNull. Strings are limited to 30
            /// characters.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnrpe_profesor = new global::System.Data.DataColumn("rpe_profesor", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnhoras_periodo1 = new global::System.Data.DataColumn("horas_periodo1", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo1);
                this.columnhoras_periodo2 = new global::System.Data.DataColumn("horas_periodo2", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo2);
                this.columnnombre = new global::System.Data.DataColumn("nombre", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre);
                this.columnapellido_paterno = new global::System.Data.DataColumn("apellido_paterno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno);
                this.columnapellido_materno = new global::System.Data.DataColumn("apellido_materno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno);
                this.columnrpe_profesor.AllowDBNull = false;
                this.columnhoras_periodo1.AllowDBNull = false;
                this.columnhoras_periodo2.AllowDBNull = false;
                this.columnnombre.AllowDBNull = false;
                this.columnnombre.MaxLength = 30;
                this.columnapellido_paterno.MaxLength = 30;
                this.columnapellido_materno.MaxLength = 30;
            }
            
            /// <summary>
            /// The new row is detached, and all its values start as DBNull; nombre and the three
            /// decimals must be set before the row is added.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ProfesoresRow NewProfesoresRow() {
                return ((ProfesoresRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by DataTable for each new row, so every row in this table is a ProfesoresRow.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new ProfesoresRow(builder);
            }
            
            /// <summary>
            /// Lets DataTable create row arrays of the typed class.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(ProfesoresRow);
            }
            
            /// <summary>
            /// The base RowChanged handlers run first; the typed event then receives the same row
            /// and action.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.ProfesoresRowChanged != null)) {
                    this.ProfesoresRowChanged(this, new ProfesoresRowChangeEvent(((ProfesoresRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Runs before the change is applied; an exception from a handler propagates to the
            /// code making the change.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.ProfesoresRowChanging != null)) {
                    this.ProfesoresRowChanging(this, new ProfesoresRowChangeEvent(((ProfesoresRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// The row is already marked deleted here, so handlers need its Original version to
            /// read values.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.ProfesoresRowDeleted != null)) {
                    this.ProfesoresRowDeleted(this, new ProfesoresRowChangeEvent(((ProfesoresRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// The row still holds its current values while this runs.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.ProfesoresRowDeleting != null)) {
                    this.ProfesoresRowDeleting(this, new ProfesoresRowChangeEvent(((ProfesoresRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Works like Delete followed by AcceptChanges on that row, so the row leaves Rows
            /// immediately, with no Deleted state left behind.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveProfesoresRow(ProfesoresRow row) {
                this.Rows.Remove(row);
            }
        }
    }
}
#pragma warning restore 1591
