/*
 * Checks a student's enrollment conditions against a DataSet whose tables are read by position, in
 * the order given by TABLAS. The constructors capture the student, career, generation, plan and
 * level values, and two of them write the connection string into the shared conexion setting. The
 * private helpers take the DataSet and levels as arguments and return text: an empty string means
 * the condition is met, otherwise a message or a hyphen-joined list of subject keys.
 */
using System;
using Microsoft.VisualBasic.CompilerServices;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;

namespace Valida_Condiciones_Inscripcion
{
    public class Valida
    {
        public Valida()
        {

        }

        /// <summary>
        /// Writing cadena through ChangeConnectionString replaces the conexion value in
        /// MySettingsProperty.Settings instead of keeping it on this instance.
        /// </summary>
        public Valida(string clave_unica, string clave_carrera, short generacion, short clave_plan_estudios, string cadena, short nivel_a_llevar, short niveles_ingles_necesarios, short nivel_alumno_ultima_inscripcion)
        {
            this.clave_unica = clave_unica;
            this.clave_carrera = clave_carrera;
            this.generacion = generacion;
            this.clave_plan_estudios = clave_plan_estudios;

            My.MySettingsProperty.Settings.ChangeConnectionString = cadena;

            this.niveles_ingles_necesarios = niveles_ingles_necesarios;
            this.nivel_a_llevar = nivel_a_llevar;
            this.nivel_alumno_ultima_inscripcion = nivel_alumno_ultima_inscripcion;
        }

        /// <summary>
        /// Unlike the other constructors, this one keeps cadena in a field and leaves the conexion
        /// setting unchanged.
        /// </summary>
        public Valida(string clave_unica, string clave_carrera, short generacion, short clave_plan_estudios, string cadena, short nivel_a_llevar)
        {
            this.clave_unica = clave_unica;
            this.clave_carrera = clave_carrera;
            this.generacion = generacion;
            this.clave_plan_estudios = clave_plan_estudios;
            this.cadena = cadena;
            this.nivel_a_llevar = nivel_a_llevar;
        }

        public Valida(string cadena)
        {
            My.MySettingsProperty.Settings.ChangeConnectionString = cadena;
        }

        /// <summary>
        /// The member order must match the order of the tables in the DataSet, because each table
        /// is fetched by its integer index.
        /// </summary>
        public enum TABLAS
        {
            DATOSFACULTAD,
            MATERIASXPLAN,
            KARDEX_CON_INGLES,
            KARDEX_SOLO_INGLES,
            INSCRIPCIONES,
            MATERIASEXCEPCIONES
        }

        private string clave_unica, clave_carrera;
        private short generacion, clave_plan_estudios;
        private string cadena;
        private short niveles_ingles_necesarios;
        private short nivel_a_llevar, nivel_alumno_ultima_inscripcion;

        /// <summary>
        /// Counts English kardex rows at or below nivel and compares that count with
        /// niveles_ingles_necesarios; with nivel 3, rows at levels 1, 2 and 4, and 2 required, the
        /// count is 2 and the check passes.
        /// </summary>
        private string Verifica_Niveles_Ingles(DataSet DS, short nivel, short niveles_ingles_necesarios)
        {
            short cont_nivel_ingles_correcto;

            cont_nivel_ingles_correcto = 0;
            try
            {
                short i;
                var kardexIngles = DS.Tables[(int)TABLAS.KARDEX_SOLO_INGLES];
                var loopTo = (short)(kardexIngles.Rows.Count - 1);

                for (i = 0; i <= loopTo; i++)
                {
                    if (!(Conversions.ToShort(kardexIngles.Rows[i]["nivel"]) > nivel))
                        cont_nivel_ingles_correcto += 1;
                }
            }
            catch (Exception)
            {
            }

            // An empty result tells the caller the English requirement is met.
            if (!(cont_nivel_ingles_correcto < niveles_ingles_necesarios))
            {
                return "";
            }
            else
            {
                return "No cumple el requisito de Inglés necesarios.";
            }
        }

        /// <summary>
        /// The incoming list value is always overwritten, so the result depends only on the
        /// exceptions table and nivel_a_llevar.
        /// </summary>
        private string Regresa_Lista_Excepciones_Adelantadas(DataSet DS, string str_lista_excepciones_adelantadas, short nivel_a_llevar)
        {
            if (DS.Tables[(int)TABLAS.MATERIASEXCEPCIONES] is object && DS.Tables[(int)TABLAS.MATERIASEXCEPCIONES].Rows.Count > 0)
            {
                str_lista_excepciones_adelantadas = "";
                var excepciones = DS.Tables[(int)TABLAS.MATERIASEXCEPCIONES];
                short cont;

                var loopTo = (short)(excepciones.Rows.Count - 1);
                for (cont = 0; cont <= loopTo; cont++)
                {
                    // With nivel_a_llevar 3 and rows (3, A), (2, B), (3, C), the result is "A-C";
                    // an empty table yields "".
                    if (Conversions.ToShort(excepciones.Rows[cont]["nivel_cursando"]) == nivel_a_llevar)
                    {
                        if (Operators.CompareString(str_lista_excepciones_adelantadas, "", false) == 0)
                            str_lista_excepciones_adelantadas = Conversions.ToString(excepciones.Rows[cont]["clave_materia"]);
                        else
                        {
                            str_lista_excepciones_adelantadas = str_lista_excepciones_adelantadas + "-" + Conversions.ToString(excepciones.Rows[cont]["clave_materia"]);
                        }
                    }
                }
            }
            else
            {
                str_lista_excepciones_adelantadas = "";
            }

            return str_lista_excepciones_adelantadas;
        }
    }
}
