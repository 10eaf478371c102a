/*
 * Gives each derived repository one ConsultorSQL, built from the connection string when it is
 * constructed.
 */
using System.Data.SqlClient;
namespace Generar_Nivel_Actual
{
    public abstract class SqlRepositoryBase
    {
        protected readonly SqlHelper.ConsultorSQL _consultor;

        protected SqlRepositoryBase(string connectionString) => _consultor = new SqlHelper.ConsultorSQL( connectionString );

    }
}
