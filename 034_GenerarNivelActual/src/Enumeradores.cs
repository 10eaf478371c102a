/*
 * Groups shared constants and enumerated codes for the level calculation in one static class.
 */
using Microsoft.VisualBasic;
using System.Data.SqlClient;

namespace Generar_Nivel_Actual
{
    static class Enumeradores
    {
        internal const string HABITAT = "015";
        internal const string MEDICINA = "009";
        internal const int PORCENTAJE = 30;
        internal const short MATERIAS_VALIDAS = 2;


        /// <summary>
        /// Members count up from 0 to NIVEL_INICIAL at 5, and DATOS_ALUMNO is pinned to 7, so no
        /// member has the value 6.
        /// </summary>
        internal enum TABLAS
        {
            MATERIASXPLAN,
            NUM_MATERIASXNIVEL,
            INSCRIPCIONES,
            KARDEX,
            ULTIMO_TALLER,
            NIVEL_INICIAL,
            DATOS_ALUMNO = 7,
            NIVEL_KARDEX = 8
        }
        internal enum TIPOS_INGRESO
        {
            CAMBIO_CARRERA_INTERNO = 2,
            CAMBIO_CARRERA_JALVIVIO = 3,
            CAMBIO_UNIVERSIDAD = 4,
            CAMBIO_PLAN_ESTUDIOS = 7
        }
    }
}
