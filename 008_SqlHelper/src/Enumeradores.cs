/*
 * Lists the result kinds that ConsultorSQL.Ejecutar can return.
 */
namespace SqlHelper
{
    /// <summary>
    /// Enumeradores.
    /// </summary>
    public static class Enumeradores
    {
        public enum TipoResultado
        {
            NonQuery,
            DataTable,
            DataSet
        }
    }
}
