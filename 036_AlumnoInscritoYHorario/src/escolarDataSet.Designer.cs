namespace AlumnoInscritoYHorario {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class escolarDataSet : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class ImprimeConstanciasDataTable : global::System.Data.TypedTableBase< ImprimeConstanciasRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnid = new global::System.Data.DataColumn("id", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnid);
                this.columnencabezado1 = new global::System.Data.DataColumn("encabezado1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado1);
                this.columnencabezado2 = new global::System.Data.DataColumn("encabezado2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado2);
                this.columnencabezado3 = new global::System.Data.DataColumn("encabezado3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado3);
                this.columnencabezado4 = new global::System.Data.DataColumn("encabezado4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado4);
                this.columnencabezado5 = new global::System.Data.DataColumn("encabezado5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado5);
                this.columnencabezado6 = new global::System.Data.DataColumn("encabezado6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado6);
                this.columnencabezado7 = new global::System.Data.DataColumn("encabezado7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado7);
                this.columnencabezado8 = new global::System.Data.DataColumn("encabezado8", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnencabezado8);
                this.columnmaterias1 = new global::System.Data.DataColumn("materias1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias1);
                this.columnmaterias2 = new global::System.Data.DataColumn("materias2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias2);
                this.columnmaterias3 = new global::System.Data.DataColumn("materias3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias3);
                this.columnmaterias4 = new global::System.Data.DataColumn("materias4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias4);
                this.columnmaterias5 = new global::System.Data.DataColumn("materias5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias5);
                this.columnmaterias6 = new global::System.Data.DataColumn("materias6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias6);
                this.columnmaterias7 = new global::System.Data.DataColumn("materias7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias7);
                this.columnmaterias8 = new global::System.Data.DataColumn("materias8", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmaterias8);
                this.columnresumen1 = new global::System.Data.DataColumn("resumen1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen1);
                this.columnresumen2 = new global::System.Data.DataColumn("resumen2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen2);
                this.columnresumen3 = new global::System.Data.DataColumn("resumen3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen3);
                this.columnresumen4 = new global::System.Data.DataColumn("resumen4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen4);
                this.columnresumen5 = new global::System.Data.DataColumn("resumen5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen5);
                this.columnresumen6 = new global::System.Data.DataColumn("resumen6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen6);
                this.columnresumen7 = new global::System.Data.DataColumn("resumen7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen7);
                this.columnresumen8 = new global::System.Data.DataColumn("resumen8", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnresumen8);
                this.columnautoridades1 = new global::System.Data.DataColumn("autoridades1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades1);
                this.columnautoridades2 = new global::System.Data.DataColumn("autoridades2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades2);
                this.columnautoridades3 = new global::System.Data.DataColumn("autoridades3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades3);
                this.columnautoridades4 = new global::System.Data.DataColumn("autoridades4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades4);
                this.columnautoridades5 = new global::System.Data.DataColumn("autoridades5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades5);
                this.columnautoridades6 = new global::System.Data.DataColumn("autoridades6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades6);
                this.columnautoridades7 = new global::System.Data.DataColumn("autoridades7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades7);
                this.columnautoridades8 = new global::System.Data.DataColumn("autoridades8", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnautoridades8);
                this.columncomplementos1 = new global::System.Data.DataColumn("complementos1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos1);
                this.columncomplementos2 = new global::System.Data.DataColumn("complementos2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos2);
                this.columncomplementos3 = new global::System.Data.DataColumn("complementos3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos3);
                this.columncomplementos4 = new global::System.Data.DataColumn("complementos4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos4);
                this.columncomplementos5 = new global::System.Data.DataColumn("complementos5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos5);
                this.columncomplementos6 = new global::System.Data.DataColumn("complementos6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos6);
                this.columncomplementos7 = new global::System.Data.DataColumn("complementos7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos7);
                this.columncomplementos8 = new global::System.Data.DataColumn("complementos8", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncomplementos8);
                this.columnid.AllowDBNull = false;
                this.columnencabezado1.MaxLength = 2147483647;
                this.columnencabezado2.MaxLength = 2147483647;
                this.columnencabezado3.MaxLength = 2147483647;
                this.columnencabezado4.MaxLength = 2147483647;
                this.columnencabezado5.MaxLength = 2147483647;
                this.columnencabezado6.MaxLength = 2147483647;
                this.columnencabezado7.MaxLength = 2147483647;
                this.columnencabezado8.MaxLength = 2147483647;
                this.columnmaterias1.MaxLength = 2147483647;
                this.columnmaterias2.MaxLength = 2147483647;
                this.columnmaterias3.MaxLength = 2147483647;
                this.columnmaterias4.MaxLength = 2147483647;
                this.columnmaterias5.MaxLength = 2147483647;
                this.columnmaterias6.MaxLength = 2147483647;
                this.columnmaterias7.MaxLength = 2147483647;
                this.columnmaterias8.MaxLength = 2147483647;
                this.columnresumen1.MaxLength = 2147483647;
                this.columnresumen2.MaxLength = 2147483647;
                this.columnresumen3.MaxLength = 2147483647;
                this.columnresumen4.MaxLength = 2147483647;
                this.columnresumen5.MaxLength = 2147483647;
                this.columnresumen6.MaxLength = 2147483647;
                this.columnresumen7.MaxLength = 2147483647;
                this.columnresumen8.MaxLength = 2147483647;
                this.columnautoridades1.MaxLength = 2147483647;
                this.columnautoridades2.MaxLength = 2147483647;
                this.columnautoridades3.MaxLength = 2147483647;
                this.columnautoridades4.MaxLength = 2147483647;
                this.columnautoridades5.MaxLength = 2147483647;
                this.columnautoridades6.MaxLength = 2147483647;
                this.columnautoridades7.MaxLength = 2147483647;
                this.columnautoridades8.MaxLength = 2147483647;
                this.columncomplementos1.MaxLength = 2147483647;
                this.columncomplementos2.MaxLength = 2147483647;
                this.columncomplementos3.MaxLength = 2147483647;
                this.columncomplementos4.MaxLength = 2147483647;
                this.columncomplementos5.MaxLength = 2147483647;
                this.columncomplementos6.MaxLength = 2147483647;
                this.columncomplementos7.MaxLength = 2147483647;
                this.columncomplementos8.MaxLength = 2147483647;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeConstanciasRow NewImprimeConstanciasRow() {
                return ((ImprimeConstanciasRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new ImprimeConstanciasRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(ImprimeConstanciasRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.ImprimeConstanciasRowChanged != null)) {
                    this.ImprimeConstanciasRowChanged(this, new ImprimeConstanciasRowChangeEvent(((ImprimeConstanciasRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.ImprimeConstanciasRowChanging != null)) {
                    this.ImprimeConstanciasRowChanging(this, new ImprimeConstanciasRowChangeEvent(((ImprimeConstanciasRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.ImprimeConstanciasRowDeleted != null)) {
                    this.ImprimeConstanciasRowDeleted(this, new ImprimeConstanciasRowChangeEvent(((ImprimeConstanciasRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.ImprimeConstanciasRowDeleting != null)) {
                    this.ImprimeConstanciasRowDeleting(this, new ImprimeConstanciasRowChangeEvent(((ImprimeConstanciasRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveImprimeConstanciasRow(ImprimeConstanciasRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                escolarDataSet ds = new escolarDataSet();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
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
                attribute2.FixedValue = "ImprimeConstanciasDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            s2.SetLength(0);
                            schema.Write(s2);
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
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
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                xs.Add(dsSchema);
                return type;
            }
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class DatosDelAlumnoDataTable : global::System.Data.TypedTableBase<DatosDelAlumnoRow> {
            
            private global::System.Data.DataColumn columnclave_unica;
            private global::System.Data.DataColumn columnnombre;
            private global::System.Data.DataColumn columnapellido_paterno;
            private global::System.Data.DataColumn columnapellido_materno;
            private global::System.Data.DataColumn columnsexo;
            private global::System.Data.DataColumn columnclave_carrera;
            private global::System.Data.DataColumn columngeneracion;
            private global::System.Data.DataColumn columnclave_plan_estudios;
            private global::System.Data.DataColumn columnclave_estatus;
            private global::System.Data.DataColumn columnestatus_alumno;
            private global::System.Data.DataColumn columnsemestre_actual;
            private global::System.Data.DataColumn columncondicion;
            private global::System.Data.DataColumn columnpromedio_inscripcion;
            private global::System.Data.DataColumn columnpromedio;
            private global::System.Data.DataColumn columnclave_grado;
            private global::System.Data.DataColumn columnnombre_carrera;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DatosDelAlumnoDataTable() {
                this.TableName = "DatosDelAlumno";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal DatosDelAlumnoDataTable(global::System.Data.DataTable table) {
                this.TableName = table.TableName;
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if ((table.Locale.ToString() != table.DataSet.Locale.ToString())) {
                    this.Locale = table.Locale;
                }
                if ((table.Namespace != table.DataSet.Namespace)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected DatosDelAlumnoDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_unicaColumn {
                get {
                    return this.columnclave_unica;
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
            public global::System.Data.DataColumn sexoColumn {
                get {
                    return this.columnsexo;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_carreraColumn {
                get {
                    return this.columnclave_carrera;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn generacionColumn {
                get {
                    return this.columngeneracion;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_plan_estudiosColumn {
                get {
                    return this.columnclave_plan_estudios;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_estatusColumn {
                get {
                    return this.columnclave_estatus;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn estatus_alumnoColumn {
                get {
                    return this.columnestatus_alumno;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn semestre_actualColumn {
                get {
                    return this.columnsemestre_actual;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn condicionColumn {
                get {
                    return this.columncondicion;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn promedio_inscripcionColumn {
                get {
                    return this.columnpromedio_inscripcion;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn promedioColumn {
                get {
                    return this.columnpromedio;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn clave_gradoColumn {
                get {
                    return this.columnclave_grado;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn nombre_carreraColumn {
                get {
                    return this.columnnombre_carrera;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DatosDelAlumnoRow this[int index] {
                get {
                    return ((DatosDelAlumnoRow)(this.Rows[index]));
                }
            }
            
            public event DatosDelAlumnoRowChangeEventHandler DatosDelAlumnoRowChanging;
            
            public event DatosDelAlumnoRowChangeEventHandler DatosDelAlumnoRowChanged;

            public event DatosDelAlumnoRowChangeEventHandler DatosDelAlumnoRowDeleting;
            
            public event DatosDelAlumnoRowChangeEventHandler DatosDelAlumnoRowDeleted;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddDatosDelAlumnoRow(DatosDelAlumnoRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DatosDelAlumnoRow AddDatosDelAlumnoRow(decimal clave_unica, string nombre, string apellido_paterno, string apellido_materno, string sexo, string clave_carrera, decimal generacion, decimal clave_plan_estudios, string clave_estatus, string estatus_alumno, decimal semestre_actual, string condicion, decimal promedio_inscripcion, decimal promedio, string clave_grado, string nombre_carrera) {
                DatosDelAlumnoRow rowDatosDelAlumnoRow = ((DatosDelAlumnoRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        clave_unica,
                        nombre,
                        apellido_paterno,
                        apellido_materno,
                        sexo,
                        clave_carrera,
                        generacion,
                        clave_plan_estudios,
                        clave_estatus,
                        estatus_alumno,
                        semestre_actual,
                        condicion,
                        promedio_inscripcion,
                        promedio,
                        clave_grado,
                        nombre_carrera};
                rowDatosDelAlumnoRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowDatosDelAlumnoRow);
                return rowDatosDelAlumnoRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                DatosDelAlumnoDataTable cln = ((DatosDelAlumnoDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new DatosDelAlumnoDataTable();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnclave_unica = base.Columns["clave_unica"];
                this.columnnombre = base.Columns["nombre"];
                this.columnapellido_paterno = base.Columns["apellido_paterno"];
                this.columnapellido_materno = base.Columns["apellido_materno"];
                this.columnsexo = base.Columns["sexo"];
                this.columnclave_carrera = base.Columns["clave_carrera"];
                this.columngeneracion = base.Columns["generacion"];
                this.columnclave_plan_estudios = base.Columns["clave_plan_estudios"];
                this.columnclave_estatus = base.Columns["clave_estatus"];
                this.columnestatus_alumno = base.Columns["estatus_alumno"];
                this.columnsemestre_actual = base.Columns["semestre_actual"];
                this.columncondicion = base.Columns["condicion"];
                this.columnpromedio_inscripcion = base.Columns["promedio_inscripcion"];
                this.columnpromedio = base.Columns["promedio"];
                this.columnclave_grado = base.Columns["clave_grado"];
                this.columnnombre_carrera = base.Columns["nombre_carrera"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnclave_unica = new global::System.Data.DataColumn("clave_unica", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_unica);
                this.columnnombre = new global::System.Data.DataColumn("nombre", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre);
                this.columnapellido_paterno = new global::System.Data.DataColumn("apellido_paterno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_paterno);
                this.columnapellido_materno = new global::System.Data.DataColumn("apellido_materno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnapellido_materno);
                this.columnsexo = new global::System.Data.DataColumn("sexo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnsexo);
                this.columnclave_carrera = new global::System.Data.DataColumn("clave_carrera", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_carrera);
                this.columngeneracion = new global::System.Data.DataColumn("generacion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columngeneracion);
                this.columnclave_plan_estudios = new global::System.Data.DataColumn("clave_plan_estudios", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_plan_estudios);
                this.columnclave_estatus = new global::System.Data.DataColumn("clave_estatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_estatus);
                this.columnestatus_alumno = new global::System.Data.DataColumn("estatus_alumno", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnestatus_alumno);
                this.columnsemestre_actual = new global::System.Data.DataColumn("semestre_actual", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnsemestre_actual);
                this.columncondicion = new global::System.Data.DataColumn("condicion", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columncondicion);
                this.columnpromedio_inscripcion = new global::System.Data.DataColumn("promedio_inscripcion", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnpromedio_inscripcion);
                this.columnpromedio = new global::System.Data.DataColumn("promedio", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnpromedio);
                this.columnclave_grado = new global::System.Data.DataColumn("clave_grado", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grado);
                this.columnnombre_carrera = new global::System.Data.DataColumn("nombre_carrera", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_carrera);
                this.columnclave_unica.AllowDBNull = false;
                this.columnnombre.MaxLength = 50;
                this.columnapellido_paterno.MaxLength = 40;
                this.columnapellido_materno.MaxLength = 40;
                this.columnsexo.AllowDBNull = false;
                this.columnsexo.MaxLength = 1;
                this.columnclave_carrera.AllowDBNull = false;
                this.columnclave_carrera.MaxLength = 3;
                this.columngeneracion.AllowDBNull = false;
                this.columnclave_plan_estudios.AllowDBNull = false;
                this.columnclave_estatus.AllowDBNull = false;
                this.columnclave_estatus.MaxLength = 2;
                this.columnestatus_alumno.AllowDBNull = false;
                this.columnestatus_alumno.MaxLength = 30;
                this.columncondicion.AllowDBNull = false;
                this.columncondicion.MaxLength = 1;
                this.columnclave_grado.AllowDBNull = false;
                this.columnclave_grado.MaxLength = 1;
                this.columnnombre_carrera.AllowDBNull = false;
                this.columnnombre_carrera.MaxLength = 140;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DatosDelAlumnoRow NewDatosDelAlumnoRow() {
                return ((DatosDelAlumnoRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new DatosDelAlumnoRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(DatosDelAlumnoRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.DatosDelAlumnoRowChanged != null)) {
                    this.DatosDelAlumnoRowChanged(this, new DatosDelAlumnoRowChangeEvent(((DatosDelAlumnoRow)(e.Row)), e.Action));
                }
            }
        }
    }
}

#pragma warning restore 1591
