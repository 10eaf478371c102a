// The typed data set the form binds its pending-conversations grid to,
// with the table adapter that fills it from the procedure
// ConversacionesPendientes (db/014_ConversacionProfesores.sql). Only the members the form uses.
#pragma warning disable 1591
namespace ConversacionProfesores {
    
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlRootAttribute("escolarDataSet")]
    public partial class escolarDataSet : global::System.Data.DataSet {
        
        private ConversacionesPendientesDataTable tableConversacionesPendientes;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public escolarDataSet() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.Browsable(false)]
        public ConversacionesPendientesDataTable ConversacionesPendientes {
            get {
                return this.tableConversacionesPendientes;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "escolarDataSet";
            this.Namespace = "http://tempuri.org/escolarDataSet.xsd";
            this.EnforceConstraints = true;
            this.tableConversacionesPendientes = new ConversacionesPendientesDataTable();
            base.Tables.Add(this.tableConversacionesPendientes);
        }
        
        [global::System.Serializable()]
        public partial class ConversacionesPendientesDataTable : global::System.Data.DataTable {
            
            private global::System.Data.DataColumn columnProfesor;
            
            private global::System.Data.DataColumn columnRpe;
            
            private global::System.Data.DataColumn columnNombre;
            
            private global::System.Data.DataColumn _columnÚltimo_Mensaje;
            
            private global::System.Data.DataColumn columnabreviatura;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ConversacionesPendientesDataTable() {
                this.TableName = "ConversacionesPendientes";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnProfesor = new global::System.Data.DataColumn("Profesor", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProfesor);
                this.columnRpe = new global::System.Data.DataColumn("Rpe", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRpe);
                this.columnNombre = new global::System.Data.DataColumn("Nombre", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNombre);
                this._columnÚltimo_Mensaje = new global::System.Data.DataColumn("Último Mensaje", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this._columnÚltimo_Mensaje);
                this.columnabreviatura = new global::System.Data.DataColumn("abreviatura", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnabreviatura);
                this.columnRpe.AllowDBNull = false;
            }
        }
    }
}

namespace ConversacionProfesores.escolarDataSetTableAdapters {
    
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    public partial class ConversacionesPendientesTableAdapter : global::System.ComponentModel.Component {
        
        private global::System.Data.SqlClient.SqlDataAdapter _adapter;
        
        private global::System.Data.SqlClient.SqlConnection _connection;
        
        private global::System.Data.SqlClient.SqlCommand[] _commandCollection;
        
        private bool _clearBeforeFill;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public ConversacionesPendientesTableAdapter() {
            this.ClearBeforeFill = true;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected internal global::System.Data.SqlClient.SqlDataAdapter Adapter {
            get {
                if ((this._adapter == null)) {
                    this.InitAdapter();
                }
                return this._adapter;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        internal global::System.Data.SqlClient.SqlConnection Connection {
            get {
                if ((this._connection == null)) {
                    this.InitConnection();
                }
                return this._connection;
            }
            set {
                this._connection = value;
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    this.CommandCollection[i].Connection = value;
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected global::System.Data.SqlClient.SqlCommand[] CommandCollection {
            get {
                if ((this._commandCollection == null)) {
                    this.InitCommandCollection();
                }
                return this._commandCollection;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public bool ClearBeforeFill {
            get {
                return this._clearBeforeFill;
            }
            set {
                this._clearBeforeFill = value;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitAdapter() {
            this._adapter = new global::System.Data.SqlClient.SqlDataAdapter();
        }
        
        // The connection string is set by the form's Load before the first Fill.
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitConnection() {
            this._connection = new global::System.Data.SqlClient.SqlConnection();
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitCommandCollection() {
            this._commandCollection = new global::System.Data.SqlClient.SqlCommand[1];
            this._commandCollection[0] = new global::System.Data.SqlClient.SqlCommand();
            this._commandCollection[0].Connection = this.Connection;
            this._commandCollection[0].CommandText = "dbo.ConversacionesPendientes";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.StoredProcedure;
            this._commandCollection[0].Parameters.Add(new global::System.Data.SqlClient.SqlParameter("@clave_ciclo_escolar", global::System.Data.SqlDbType.VarChar, 9));
            this._commandCollection[0].Parameters.Add(new global::System.Data.SqlClient.SqlParameter("@periodo", global::System.Data.SqlDbType.Char, 2));
            this._commandCollection[0].Parameters.Add(new global::System.Data.SqlClient.SqlParameter("@id_autoridad_cargo", global::System.Data.SqlDbType.BigInt));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public virtual int Fill(escolarDataSet.ConversacionesPendientesDataTable dataTable, string clave_ciclo_escolar, string periodo, long id_autoridad_cargo) {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            if ((clave_ciclo_escolar == null)) {
                this.Adapter.SelectCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.SelectCommand.Parameters[0].Value = ((string)(clave_ciclo_escolar));
            }
            if ((periodo == null)) {
                this.Adapter.SelectCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.SelectCommand.Parameters[1].Value = ((string)(periodo));
            }
            this.Adapter.SelectCommand.Parameters[2].Value = ((long)(id_autoridad_cargo));
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
    }
}
