namespace ImprimeDetalleNombramientoProfesor {
    using System;
    using System.Data;
    using System.Xml.Serialization;
    using System.Diagnostics;

    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class escolarDataSet : DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class ImprimeDataTable : DataTable, global::System.Collections.IEnumerable {

            public event ImprimeRowChangeEventHandler ImprimeRowChanging {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.imprimeRowChanging += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.imprimeRowChanging -= value;
                }
            }

            public event ImprimeRowChangeEventHandler ImprimeRowChanged {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.imprimeRowChanged += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.imprimeRowChanged -= value;
                }
            }

            public event ImprimeRowChangeEventHandler ImprimeRowDeleting {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.imprimeRowDeleting += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.imprimeRowDeleting -= value;
                }
            }

            public event ImprimeRowChangeEventHandler ImprimeRowDeleted {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.imprimeRowDeleted += value;
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.imprimeRowDeleted -= value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void AddImprimeRow(ImprimeRow row) {
                this.Rows.Add(row);
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeRow AddImprimeRow(long id, string clave_ciclo_escolar, string periodo, string clave_habitat, string clave_grupo, string nombre_materia_actividad, string dias, decimal hora_inicio, decimal hora_final, string clave_salon, string tipo_nombramiento, string nombre_sustituye, string motivo, decimal rpe_profesor, string nombre_profesor, string horas_definitivas, string horas_esta_propuesta, string diferencia_horas, string desc_periodo, byte[] fotografia, string facultad, string id_dependencia) {
                ImprimeRow rowImprimeRow = ((ImprimeRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        id,
                        clave_ciclo_escolar,
                        periodo,
                        clave_habitat,
                        clave_grupo,
                        nombre_materia_actividad,
                        dias,
                        hora_inicio,
                        hora_final,
                        clave_salon,
                        tipo_nombramiento,
                        nombre_sustituye,
                        motivo,
                        rpe_profesor,
                        nombre_profesor,
                        horas_definitivas,
                        horas_esta_propuesta,
                        diferencia_horas,
                        desc_periodo,
                        fotografia,
                        facultad,
                        id_dependencia};
                rowImprimeRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowImprimeRow);
                return rowImprimeRow;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                return this.Rows.GetEnumerator();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override DataTable Clone() {
                ImprimeDataTable cln = ((ImprimeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override DataTable CreateInstance() {
                return new ImprimeDataTable();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal void InitVars() {
                this.columnid = base.Columns["id"];
                this.columnclave_ciclo_escolar = base.Columns["clave_ciclo_escolar"];
                this.columnperiodo = base.Columns["periodo"];
                this.columnclave_habitat = base.Columns["clave_habitat"];
                this.columnclave_grupo = base.Columns["clave_grupo"];
                this.columnnombre_materia_actividad = base.Columns["nombre_materia_actividad"];
                this.columndias = base.Columns["dias"];
                this.columnhora_inicio = base.Columns["hora_inicio"];
                this.columnhora_final = base.Columns["hora_final"];
                this.columnclave_salon = base.Columns["clave_salon"];
                this.columntipo_nombramiento = base.Columns["tipo_nombramiento"];
                this.columnnombre_sustituye = base.Columns["nombre_sustituye"];
                this.columnmotivo = base.Columns["motivo"];
                this.columnrpe_profesor = base.Columns["rpe_profesor"];
                this.columnnombre_profesor = base.Columns["nombre_profesor"];
                this.columnhoras_definitivas = base.Columns["horas_definitivas"];
                this.columnhoras_esta_propuesta = base.Columns["horas_esta_propuesta"];
                this.columndiferencia_horas = base.Columns["diferencia_horas"];
                this.columndesc_periodo = base.Columns["desc_periodo"];
                this.columnfotografia = base.Columns["fotografia"];
                this.columnfacultad = base.Columns["facultad"];
                this.columnid_dependencia = base.Columns["id_dependencia"];
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnid = new DataColumn("id", typeof(long), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnid);
                this.columnclave_ciclo_escolar = new DataColumn("clave_ciclo_escolar", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_ciclo_escolar);
                this.columnperiodo = new DataColumn("periodo", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnperiodo);
                this.columnclave_habitat = new DataColumn("clave_habitat", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_habitat);
                this.columnclave_grupo = new DataColumn("clave_grupo", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_grupo);
                this.columnnombre_materia_actividad = new DataColumn("nombre_materia_actividad", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_materia_actividad);
                this.columndias = new DataColumn("dias", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columndias);
                this.columnhora_inicio = new DataColumn("hora_inicio", typeof(decimal), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_inicio);
                this.columnhora_final = new DataColumn("hora_final", typeof(decimal), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnhora_final);
                this.columnclave_salon = new DataColumn("clave_salon", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnclave_salon);
                this.columntipo_nombramiento = new DataColumn("tipo_nombramiento", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columntipo_nombramiento);
                this.columnnombre_sustituye = new DataColumn("nombre_sustituye", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_sustituye);
                this.columnmotivo = new DataColumn("motivo", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnmotivo);
                this.columnrpe_profesor = new DataColumn("rpe_profesor", typeof(decimal), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnrpe_profesor);
                this.columnnombre_profesor = new DataColumn("nombre_profesor", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnnombre_profesor);
                this.columnhoras_definitivas = new DataColumn("horas_definitivas", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_definitivas);
                this.columnhoras_esta_propuesta = new DataColumn("horas_esta_propuesta", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnhoras_esta_propuesta);
                this.columndiferencia_horas = new DataColumn("diferencia_horas", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columndiferencia_horas);
                this.columndesc_periodo = new DataColumn("desc_periodo", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columndesc_periodo);
                this.columnfotografia = new DataColumn("fotografia", typeof(byte[]), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnfotografia);
                this.columnfacultad = new DataColumn("facultad", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnfacultad);
                this.columnid_dependencia = new DataColumn("id_dependencia", typeof(string), null, System.Data.MappingType.Element);
                base.Columns.Add(this.columnid_dependencia);
                this.columnid.AllowDBNull = false;
                this.columnclave_ciclo_escolar.MaxLength = 9;
                this.columnperiodo.MaxLength = 2;
                this.columnclave_habitat.MaxLength = 5;
                this.columnclave_grupo.MaxLength = 3;
                this.columnnombre_materia_actividad.MaxLength = 1024;
                this.columndias.MaxLength = 7;
                this.columnclave_salon.MaxLength = 5;
                this.columntipo_nombramiento.MaxLength = 1024;
                this.columnnombre_sustituye.MaxLength = 1024;
                this.columnmotivo.MaxLength = 1024;
                this.columnnombre_profesor.MaxLength = 1024;
                this.columnhoras_definitivas.MaxLength = 3;
                this.columnhoras_esta_propuesta.MaxLength = 3;
                this.columndiferencia_horas.MaxLength = 3;
                this.columndesc_periodo.MaxLength = 1024;
                this.columnfacultad.AllowDBNull = false;
                this.columnfacultad.MaxLength = 50;
                this.columnid_dependencia.AllowDBNull = false;
                this.columnid_dependencia.MaxLength = 3;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ImprimeRow NewImprimeRow() {
                return ((ImprimeRow)(this.NewRow()));
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) {
                return new ImprimeRow(builder);
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(ImprimeRow);
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.imprimeRowChanged != null)) {
                    this.imprimeRowChanged(this, new ImprimeRowChangeEvent(((ImprimeRow)(e.Row)), e.Action));
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.imprimeRowChanging != null)) {
                    this.imprimeRowChanging(this, new ImprimeRowChangeEvent(((ImprimeRow)(e.Row)), e.Action));
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.imprimeRowDeleted != null)) {
                    this.imprimeRowDeleted(this, new ImprimeRowChangeEvent(((ImprimeRow)(e.Row)), e.Action));
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.imprimeRowDeleting != null)) {
                    this.imprimeRowDeleting(this, new ImprimeRowChangeEvent(((ImprimeRow)(e.Row)), e.Action));
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemoveImprimeRow(ImprimeRow row) {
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
                attribute2.FixedValue = "ImprimeDataTable";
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
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class DetalleNombramientoProfesorRow : DataRow {
            private DetalleNombramientoProfesorDataTable tableDetalleNombramientoProfesor;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal DetalleNombramientoProfesorRow(DataRowBuilder rb) : 
                    base(rb) {
                this.tableDetalleNombramientoProfesor = ((DetalleNombramientoProfesorDataTable)(this.Table));
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string dias {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.diasColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.diasColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal hora_inicio {
                get {
                    return ((decimal)(this[this.tableDetalleNombramientoProfesor.hora_inicioColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.hora_inicioColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal hora_final {
                get {
                    return ((decimal)(this[this.tableDetalleNombramientoProfesor.hora_finalColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.hora_finalColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_materia {
                get {
                    try {
                        return ((string)(this[this.tableDetalleNombramientoProfesor.clave_materiaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_materia\' in table \'DetalleNombramientoProfesor\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.clave_materiaColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_grupo {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.clave_grupoColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.clave_grupoColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_habitat {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.clave_habitatColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.clave_habitatColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_materia_actividad {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.nombre_materia_actividadColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.nombre_materia_actividadColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_salon {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.clave_salonColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.clave_salonColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_salon {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.nombre_salonColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.nombre_salonColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string materia_actividad {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.materia_actividadColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.materia_actividadColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    try {
                        return ((decimal)(this[this.tableDetalleNombramientoProfesor.rpe_profesorColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'rpe_profesor\' in table \'DetalleNombramientoProfesor\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.rpe_profesorColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_ciclo_escolar {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.clave_ciclo_escolarColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.clave_ciclo_escolarColumn] = value;
                }
            }       
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string periodo {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.periodoColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.periodoColumn] = value;
                }
            }                                    
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horas_por_semana {
                get {
                    try {
                        return ((string)(this[this.tableDetalleNombramientoProfesor.horas_por_semanaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horas_por_semana\' in table \'DetalleNombramientoProfesor\' is" +
                                " DBNull.", e);
                    }
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.horas_por_semanaColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string tipo_nombramiento {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.tipo_nombramientoColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.tipo_nombramientoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor_sustituye {
                get {
                    return ((decimal)(this[this.tableDetalleNombramientoProfesor.rpe_profesor_sustituyeColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.rpe_profesor_sustituyeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_sustituye {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.nombre_sustituyeColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.nombre_sustituyeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string apellido_paterno_sustituye {
                get {
                    return ((string)(this[this.tableDetalleNombramientoProfesor.apellido_paterno_sustituyeColumn]));
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.apellido_paterno_sustituyeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string apellido_materno_sustituye {
                get {
                    try {
                        return ((string)(this[this.tableDetalleNombramientoProfesor.apellido_materno_sustituyeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'apellido_materno_sustituye\' in table \'DetalleNombramientoProfe" +
                                "sor\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.apellido_materno_sustituyeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string motivo {
                get {
                    try {
                        return ((string)(this[this.tableDetalleNombramientoProfesor.motivoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'motivo\' in table \'DetalleNombramientoProfesor\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.motivoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_materia_estatus {
                get {
                    try {
                        return ((string)(this[this.tableDetalleNombramientoProfesor.clave_materia_estatusColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_materia_estatus\' in table \'DetalleNombramientoProfesor"+
                                "\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDetalleNombramientoProfesor.clave_materia_estatusColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_materiaNull() {
                return this.IsNull(this.tableDetalleNombramientoProfesor.clave_materiaColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_materiaNull() {
                this[this.tableDetalleNombramientoProfesor.clave_materiaColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isrpe_profesorNull() {
                return this.IsNull(this.tableDetalleNombramientoProfesor.rpe_profesorColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setrpe_profesorNull() {
                this[this.tableDetalleNombramientoProfesor.rpe_profesorColumn] = global::System.Convert.DBNull;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishoras_por_semanaNull() {
                return this.IsNull(this.tableDetalleNombramientoProfesor.horas_por_semanaColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethoras_por_semanaNull() {
                this[this.tableDetalleNombramientoProfesor.horas_por_semanaColumn] = global::System.Convert.DBNull;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isapellido_materno_sustituyeNull() {
                return this.IsNull(this.tableDetalleNombramientoProfesor.apellido_materno_sustituyeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setapellido_materno_sustituyeNull() {
                this[this.tableDetalleNombramientoProfesor.apellido_materno_sustituyeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsmotivoNull() {
                return this.IsNull(this.tableDetalleNombramientoProfesor.motivoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetmotivoNull() {
                this[this.tableDetalleNombramientoProfesor.motivoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_materia_estatusNull() {
                return this.IsNull(this.tableDetalleNombramientoProfesor.clave_materia_estatusColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_materia_estatusNull() {
                this[this.tableDetalleNombramientoProfesor.clave_materia_estatusColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class ProfesoresRow : DataRow {
            private ProfesoresDataTable tableProfesores;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ProfesoresRow(DataRowBuilder rb) : 
                    base(rb) {
                this.tableProfesores = ((ProfesoresDataTable)(this.Table));
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    return ((decimal)(this[this.tableProfesores.rpe_profesorColumn]));
                }
                set {
                    this[this.tableProfesores.rpe_profesorColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal horas_periodo1 {
                get {
                    return ((decimal)(this[this.tableProfesores.horas_periodo1Column]));
                }
                set {
                    this[this.tableProfesores.horas_periodo1Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal horas_periodo2 {
                get {
                    return ((decimal)(this[this.tableProfesores.horas_periodo2Column]));
                }
                set {
                    this[this.tableProfesores.horas_periodo2Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre {
                get {
                    return ((string)(this[this.tableProfesores.nombreColumn]));
                }
                set {
                    this[this.tableProfesores.nombreColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string apellido_paterno {
                get {
                    try {
                        return ((string)(this[this.tableProfesores.apellido_paternoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'apellido_paterno\' in table \'Profesores\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableProfesores.apellido_paternoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string apellido_materno {
                get {
                    try {
                        return ((string)(this[this.tableProfesores.apellido_maternoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'apellido_materno\' in table \'Profesores\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableProfesores.apellido_maternoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isapellido_paternoNull() {
                return this.IsNull(this.tableProfesores.apellido_paternoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setapellido_paternoNull() {
                this[this.tableProfesores.apellido_paternoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isapellido_maternoNull() {
                return this.IsNull(this.tableProfesores.apellido_maternoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setapellido_maternoNull() {
                this[this.tableProfesores.apellido_maternoColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class HorasSemana_MateriasRow : DataRow {
            private HorasSemana_MateriasDataTable tableHorasSemana_Materias;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal HorasSemana_MateriasRow(DataRowBuilder rb) : 
                    base(rb) {
                this.tableHorasSemana_Materias = ((HorasSemana_MateriasDataTable)(this.Table));
            }
        }
    }
}
