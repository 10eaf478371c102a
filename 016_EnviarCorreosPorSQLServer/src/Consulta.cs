using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Realiza consultas a la Base de Datos SQL Server.
/// </summary>
public class Consulta
{
    /// <summary>
    /// Empty after a successful call; otherwise holds the full exception text of the last failed
    /// call.
    /// </summary>
    public string ERROR = "";
    private string CADENA_CONEXION = "";
        
    /// <summary>
    /// One table is shared by every call and cleared first, so callers that keep results across
    /// calls must copy them.
    /// </summary>
    private DataTable DATA_TABLE = new DataTable();

    /// <summary>
    /// Constructor de la clase.
    /// </summary>
    /// <param name="escolarConnectionString">Configurar "Proyecto / Propiedades / Configuración / Nombre: escolarConnectionString"</param>
    public Consulta(
            string escolarConnectionString
        )
    {                
        // Passing through SqlConnection parses the string, so a malformed connection string throws
        // here rather than at the first query.
        CADENA_CONEXION = new SqlConnection(escolarConnectionString).ConnectionString;
    }

    /// <summary>
    /// Ejecuta consulta SELECT y almacena el resultado en un DataTable.
    /// </summary>
    /// <param name="txt_consulta">Consulta WEB SQL Server.</param> 
    /// <returns>Resultados de la consulta.</returns> 
    public DataTable ejecutaConsulta(string txt_consulta)
    {
        // An empty parameter array keeps the query text free of parameter bindings.
        return ejecutaConsulta(txt_consulta, new SqlParameter[0]);
    }

    /// <summary>
    /// Ejecuta consulta con parámetros y almacena el resultado en un DataTable.
    /// </summary>
    /// <param name="txt_consulta">Consulta WEB SQL Server.</param> 
    /// <param name="parametros">Parámetros de la consulta.</param> 
    /// <returns>Resultados de la consulta.</returns> 
    internal DataTable ejecutaConsulta(string txt_consulta, SqlParameter[] parametros)
    {
        ERROR = "";
        DATA_TABLE.Clear();
        try
        {
            using (SqlConnection MyCon = new SqlConnection(CADENA_CONEXION))
            {
                SqlCommand MyCom = new SqlCommand(txt_consulta, MyCon);
                // The parameters are attached to this command, so the same SqlParameter objects
                // cannot be reused in another command.
                if (parametros != null) MyCom.Parameters.AddRange(parametros);
                MyCom.Connection.Open();
                SqlDataAdapter MyAdapter = new SqlDataAdapter(MyCom);
                MyAdapter.Fill(DATA_TABLE);
                MyCom.Connection.Close();
                MyCom.Connection.Dispose();
                MyCon.Close();
                MyCon.Dispose();
                MyAdapter.Dispose();
                MyAdapter = null;
            }
        }
        catch (Exception ex)
        {
            // Failures are not rethrown; callers must check ERROR, since the returned table may be
            // empty or partly filled.
            ERROR = ex.ToString();
        }
        return DATA_TABLE;
    }
    

}//Fin Clase
