/*
 * Runs SQL text or stored procedures against SQL Server and bulk-loads a DataTable into a table,
 * opening a new connection from the stored connection string on every call. Ejecutar picks one of
 * three private executors according to the requested result kind. Those executors bind parameters
 * the same way: each dictionary entry becomes a named parameter, and a null value is sent as
 * DBNull. BulkInsert forwards to a SqlBulkCopy routine that matches columns by name unless an
 * explicit mapping is supplied.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

namespace SqlHelper
{
    public class ConsultorSQL
    {
        /// <summary>
        /// Propiedad que cadena de conexion.
        /// </summary>
        public string Conexion { get; set; }

        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="cadenaConexion">Cadena de conexion.</param>
        public ConsultorSQL(string cadenaConexion)
        {
            // Every executor reads Conexion when it creates its connection, so changing the
            // property later affects only later calls.
            this.Conexion = cadenaConexion;
        }

        /// <summary>
        /// Metodo Ejecutar
        /// </summary>
        /// <param name="comando">Comando SQL</param>
        /// <param name="esProcedimiento">Si es procedimiento? </param>
        /// <param name="tipo">Tipo dependiendo del enum.</param>
        /// <param name="parametros">Mapeo de parametros.</param>
        public object Ejecutar(string comando, bool esProcedimiento, Enumeradores.TipoResultado tipo, Dictionary<string, object> parametros = null)
        {
            object result;
            // The runtime type of the returned object follows tipo: a DataTable, a DataSet, or the
            // int row count for NonQuery, and callers must cast to match. A value outside the
            // three enum members reaches default and throws NotSupportedException.
            switch (tipo)
            {
                case Enumeradores.TipoResultado.DataTable:
                    result = this.EjecutarDataTable(comando, esProcedimiento, parametros);
                    break;
                case Enumeradores.TipoResultado.DataSet:
                    result = this.EjecutarDataSet(comando, esProcedimiento, parametros);
                    break;
                case Enumeradores.TipoResultado.NonQuery:
                    result = this.EjecutarNonQuery(comando, esProcedimiento, parametros);
                    break;
                default:
                    throw new NotSupportedException();
            }
            return result;
        }

        public bool BulkInsert(string nombreTabla, DataTable datos, Dictionary<string, string> mapeoColumnas = null)
        {
            return this.EjecutarBulkInsert(nombreTabla, datos, mapeoColumnas);
        }

        private DataTable EjecutarDataTable(string comando, bool esProcedimiento, Dictionary<string, object> parametros = null)
        {
            DataTable result;
            using (SqlConnection sqlConnection = new SqlConnection(this.Conexion))
            using (SqlCommand sqlCommand = new SqlCommand(comando, sqlConnection))
            {
                // With StoredProcedure, comando is the procedure name; with Text, it is sent as a
                // SQL batch.
                sqlCommand.CommandType = (esProcedimiento ? CommandType.StoredProcedure : CommandType.Text);
                if (parametros != null)
                {
                    foreach (KeyValuePair<string, object> keyValuePair in parametros)
                    {
                        // AddWithValue infers the SQL type from the .NET value. A null value is
                        // swapped for DBNull.Value so that it reaches the server as SQL NULL.
                        sqlCommand.Parameters.AddWithValue(keyValuePair.Key, keyValuePair.Value ?? DBNull.Value);
                    }
                }
                using (SqlDataAdapter sqlDataAdapter = new SqlDataAdapter(sqlCommand))
                {
                    DataTable dataTable = new DataTable();
                    // Fill opens a closed connection itself and closes it again afterwards, so no
                    // explicit Open is needed here.
                    sqlDataAdapter.Fill(dataTable);
                    result = dataTable;
                }
            }
            return result;
        }

        private DataSet EjecutarDataSet(string comando, bool esProcedimiento, Dictionary<string, object> parametros = null)
        {
            DataSet result;
            using (SqlConnection sqlConnection = new SqlConnection(this.Conexion))
            using (SqlCommand sqlCommand = new SqlCommand(comando, sqlConnection))
            {
                sqlCommand.CommandType = (esProcedimiento ? CommandType.StoredProcedure : CommandType.Text);
                if (parametros != null)
                {
                    foreach (KeyValuePair<string, object> keyValuePair in parametros)
                    {
                        sqlCommand.Parameters.AddWithValue(keyValuePair.Key, keyValuePair.Value ?? DBNull.Value);
                    }
                }
                using (SqlDataAdapter sqlDataAdapter = new SqlDataAdapter(sqlCommand))
                {
                    DataSet dataSet = new DataSet();
                    // Each result set returned by the command becomes its own table in the
                    // DataSet, named Table, Table1 and so on.
                    sqlDataAdapter.Fill(dataSet);
                    result = dataSet;
                }
            }
            return result;
        }

        private int EjecutarNonQuery(string comando, bool esProcedimiento, Dictionary<string, object> parametros = null)
        {
            int result;
            using (SqlConnection sqlConnection = new SqlConnection(this.Conexion))
            using (SqlCommand sqlCommand = new SqlCommand(comando, sqlConnection))
            {
                sqlCommand.CommandType = (esProcedimiento ? CommandType.StoredProcedure : CommandType.Text);
                if (parametros != null)
                {
                    foreach (KeyValuePair<string, object> keyValuePair in parametros)
                    {
                        sqlCommand.Parameters.AddWithValue(keyValuePair.Key, keyValuePair.Value ?? DBNull.Value);
                    }
                }
                // ExecuteNonQuery needs an open connection, unlike the adapter path; the using
                // blocks close it afterwards.
                sqlConnection.Open();
                // This is the number of rows affected; for statements other than INSERT, UPDATE
                // and DELETE it is -1.
                result = sqlCommand.ExecuteNonQuery();
            }
            return result;
        }

        private bool EjecutarBulkInsert(string nombreTabla, DataTable datos, Dictionary<string, string> mapeoColumnas = null)
        {
            // A null or empty table counts as success and never touches the server.
            if (datos == null || datos.Rows.Count == 0)
            {
                return true;
            }
            // Exceptions from opening the connection, adding mappings or writing propagate to the
            // caller; true is returned only after WriteToServer finishes.
            try
            {
                using (SqlConnection sqlConnection = new SqlConnection(this.Conexion))
                {
                    sqlConnection.Open();
                    // UseInternalTransaction gives each batch its own transaction, so a failure
                    // rolls back only the current batch. For example, if 2500 rows fail in the
                    // third batch of 1000, the first 2000 rows stay inserted.
                    using (SqlBulkCopy sqlBulkCopy = new SqlBulkCopy(sqlConnection, SqlBulkCopyOptions.UseInternalTransaction, null))
                    {
                        sqlBulkCopy.DestinationTableName = nombreTabla;
                        sqlBulkCopy.BatchSize = 1000;
                        // Zero disables the timeout, so a large load can run without limit.
                        sqlBulkCopy.BulkCopyTimeout = 0;
                        if (mapeoColumnas != null)
                        {
                            // Each key is a source column name in datos, and its value is the
                            // destination column name.
                            foreach (KeyValuePair<string, string> keyValuePair in mapeoColumnas)
                            {
                                sqlBulkCopy.ColumnMappings.Add(keyValuePair.Key, keyValuePair.Value);
                            }
                        }
                        else
                        {
                            // Without a mapping, every source column must exist under the same
                            // name in the destination table.
                            foreach (DataColumn dataColumn in datos.Columns)
                            {
                                sqlBulkCopy.ColumnMappings.Add(dataColumn.ColumnName, dataColumn.ColumnName);
                            }
                        }
                        sqlBulkCopy.WriteToServer(datos);
                    }
                }
                return true;
            }
            catch
            {
                throw;
            }
        }
    } 
}
