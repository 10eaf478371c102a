namespace ImprimeMapaDeHorarioDelProfesor {
    

    public partial class escolarDataSet : global::System.Data.DataSet {
        public partial class HorarioDeActividadesDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnclave_profesor = base.Columns["clave_profesor"];
                this.columnclave_salon = base.Columns["clave_salon"];
                this.columndias = base.Columns["dias"];
                this.columnhora_inicio = base.Columns["hora_inicio"];
                this.columnhora_final = base.Columns["hora_final"];
                this.columnnombre_profesor = base.Columns["nombre_profesor"];
                this.columnapellido_paterno_profesor = base.Columns["apellido_paterno_profesor"];
                this.columnapellido_materno_profesor = base.Columns["apellido_materno_profesor"];
                this.columnnombre_salon = base.Columns["nombre_salon"];
                this.columnclave_habitat = base.Columns["clave_habitat"];
                this.columnclave_materia = base.Columns["clave_materia"];
                this.columnnombre_materia = base.Columns["nombre_materia"];
                this.columnclave_grupo = base.Columns["clave_grupo"];
                this.columnmateria_actividad = base.Columns["materia_actividad"];
                this.columnhoras_periodo1 = base.Columns["horas_periodo1"];
                this.columnhoras_periodo2 = base.Columns["horas_periodo2"];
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
                this.columnclave_materia = new global::System.Data.DataColumn("clave_materia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_materia);
                this.columnnombre_materia = new global::System.Data.DataColumn("nombre_materia", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia);
                this.columnclave_grupo = new global::System.Data.DataColumn("clave_grupo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnmateria_actividad = new global::System.Data.DataColumn("materia_actividad", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnmateria_actividad);
                this.columnhoras_periodo1 = new global::System.Data.DataColumn("horas_periodo1", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo1);
                this.columnhoras_periodo2 = new global::System.Data.DataColumn("horas_periodo2", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_periodo2);
                this.columnclave_profesor.AllowDBNull = false;
                this.columnclave_salon.MaxLength = 5;
                this.columndias.AllowDBNull = false;
                this.columndias.MaxLength = 7;
                this.columnhora_inicio.AllowDBNull = false;
                this.columnhora_final.AllowDBNull = false;
                this.columnnombre_profesor.AllowDBNull = false;
                this.columnnombre_profesor.MaxLength = 30;
                this.columnapellido_paterno_profesor.MaxLength = 30;
                this.columnapellido_materno_profesor.MaxLength = 30;
                this.columnnombre_salon.AllowDBNull = false;
                this.columnnombre_salon.MaxLength = 50;
                this.columnclave_habitat.AllowDBNull = false;
                this.columnclave_habitat.MaxLength = 5;
                this.columnclave_materia.AllowDBNull = false;
                this.columnclave_materia.MaxLength = 5;
                this.columnnombre_materia.AllowDBNull = false;
                this.columnnombre_materia.MaxLength = 140;
                this.columnclave_grupo.ReadOnly = true;
                this.columnclave_grupo.MaxLength = 2;
                this.columnmateria_actividad.ReadOnly = true;
                this.columnmateria_actividad.MaxLength = 9;
                this.columnhoras_periodo1.AllowDBNull = false;
                this.columnhoras_periodo2.AllowDBNull = false;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public HorarioDeActividadesRow NewHorarioDeActividadesRow() {
                return ((HorarioDeActividadesRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new HorarioDeActividadesRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(HorarioDeActividadesRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.g != null)) {
                    this.g(this, new HorarioDeActividadesRowChangeEvent(((HorarioDeActividadesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.f != null)) {
                    this.f(this, new HorarioDeActividadesRowChangeEvent(((HorarioDeActividadesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.i != null)) {
                    this.i(this, new HorarioDeActividadesRowChangeEvent(((HorarioDeActividadesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.h != null)) {
                    this.h(this, new HorarioDeActividadesRowChangeEvent(((HorarioDeActividadesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveHorarioDeActividadesRow(HorarioDeActividadesRow row) {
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
                attribute2.FixedValue = "HorarioDeActividadesDataTable";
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
        
        [global::System.Serializable()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class ImprimeMapasDeHorariosDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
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

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosDataTable() {
                this.TableName = "ImprimeMapasDeHorarios";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ImprimeMapasDeHorariosDataTable(global::System.Data.DataTable table) {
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
            protected ImprimeMapasDeHorariosDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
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
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosRow this[int index] {
                get {
                    return ((ImprimeMapasDeHorariosRow)(this.Rows[index]));
                }
            }
            
            public event ImprimeMapasDeHorariosRowChangeEventHandler ImprimeMapasDeHorariosRowChanging;
            
            public event ImprimeMapasDeHorariosRowChangeEventHandler ImprimeMapasDeHorariosRowChanged;
            
            public event ImprimeMapasDeHorariosRowChangeEventHandler ImprimeMapasDeHorariosRowDeleting;
            
            public event ImprimeMapasDeHorariosRowChangeEventHandler ImprimeMapasDeHorariosRowDeleted;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddImprimeMapasDeHorariosRow(ImprimeMapasDeHorariosRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosRow AddImprimeMapasDeHorariosRow(long id, string clave_ciclo_escolar, string periodo, decimal rpe_profesor, string horas_esta_propuesta, string desc_periodo, string nombre_profesor, string horas_definitivas, string diferencia_horas, string horario07, string horario08, string horario09, string horario10, string horario11, string horario12, string horario13, string horario14, string horario15, string horario16, string horario17, string horario18, string horario19, string horario20, string horario21) {
                ImprimeMapasDeHorariosRow rowImprimeMapasDeHorariosRow = ((ImprimeMapasDeHorariosRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        id,
                        clave_ciclo_escolar,
                        periodo,
                        rpe_profesor,
                        horas_esta_propuesta,
                        desc_periodo,
                        nombre_profesor,
                        horas_definitivas,
                        diferencia_horas,
                        horario07,
                        horario08,
                        horario09,
                        horario10,
                        horario11,
                        horario12,
                        horario13,
                        horario14,
                        horario15,
                        horario16,
                        horario17,
                        horario18,
                        horario19,
                        horario20,
                        horario21};
                rowImprimeMapasDeHorariosRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowImprimeMapasDeHorariosRow);
                return rowImprimeMapasDeHorariosRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                ImprimeMapasDeHorariosDataTable cln = ((ImprimeMapasDeHorariosDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataTable CreateInstance() {
                return new ImprimeMapasDeHorariosDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnid = base.Columns["id"];
                this.columnclave_ciclo_escolar = base.Columns["clave_ciclo_escolar"];
                this.columnperiodo = base.Columns["periodo"];
                this.columnrpe_profesor = base.Columns["rpe_profesor"];
                this.columnhoras_esta_propuesta = base.Columns["horas_esta_propuesta"];
                this.columndesc_periodo = base.Columns["desc_periodo"];
                this.columnnombre_profesor = base.Columns["nombre_profesor"];
                this.columnhoras_definitivas = base.Columns["horas_definitivas"];
                this.columndiferencia_horas = base.Columns["diferencia_horas"];
                this.columnhorario07 = base.Columns["horario07"];
                this.columnhorario08 = base.Columns["horario08"];
                this.columnhorario09 = base.Columns["horario09"];
                this.columnhorario10 = base.Columns["horario10"];
                this.columnhorario11 = base.Columns["horario11"];
                this.columnhorario12 = base.Columns["horario12"];
                this.columnhorario13 = base.Columns["horario13"];
                this.columnhorario14 = base.Columns["horario14"];
                this.columnhorario15 = base.Columns["horario15"];
                this.columnhorario16 = base.Columns["horario16"];
                this.columnhorario17 = base.Columns["horario17"];
                this.columnhorario18 = base.Columns["horario18"];
                this.columnhorario19 = base.Columns["horario19"];
                this.columnhorario20 = base.Columns["horario20"];
                this.columnhorario21 = base.Columns["horario21"];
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
                this.columnid.AllowDBNull = false;
                this.columnclave_ciclo_escolar.MaxLength = 9;
                this.columnperiodo.MaxLength = 2;
                this.columnhoras_esta_propuesta.MaxLength = 3;
                this.columndesc_periodo.MaxLength = 1024;
                this.columnnombre_profesor.MaxLength = 1024;
                this.columnhoras_definitivas.MaxLength = 3;
                this.columndiferencia_horas.MaxLength = 3;
                this.columnhorario07.MaxLength = 1024;
                this.columnhorario08.MaxLength = 1024;
                this.columnhorario09.MaxLength = 1024;
                this.columnhorario10.MaxLength = 1024;
                this.columnhorario11.MaxLength = 1024;
                this.columnhorario12.MaxLength = 1024;
                this.columnhorario13.MaxLength = 1024;
                this.columnhorario14.MaxLength = 1024;
                this.columnhorario15.MaxLength = 1024;
                this.columnhorario16.MaxLength = 1024;
                this.columnhorario17.MaxLength = 1024;
                this.columnhorario18.MaxLength = 1024;
                this.columnhorario19.MaxLength = 1024;
                this.columnhorario20.MaxLength = 1024;
                this.columnhorario21.MaxLength = 1024;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeMapasDeHorariosRow NewImprimeMapasDeHorariosRow() {
                return ((ImprimeMapasDeHorariosRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new ImprimeMapasDeHorariosRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(ImprimeMapasDeHorariosRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.ImprimeMapasDeHorariosRowChanged != null)) {
                    this.ImprimeMapasDeHorariosRowChanged(this, new ImprimeMapasDeHorariosRowChangeEvent(((ImprimeMapasDeHorariosRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.ImprimeMapasDeHorariosRowChanging != null)) {
                    this.ImprimeMapasDeHorariosRowChanging(this, new ImprimeMapasDeHorariosRowChangeEvent(((ImprimeMapasDeHorariosRow)(e.Row)), e.Action));
                }
            }
        }
    }
}

#pragma warning restore 1591
