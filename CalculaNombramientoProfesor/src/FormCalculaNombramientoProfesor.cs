using System;
using System.Data;
using System.Data.SqlClient;

namespace CalculaNombramientoProfesor
{
    /// <summary>
    /// Calcula el nombramiento (horario) de un profesor en una semana: las materias y actividades del
    /// periodo, acomodadas en una rejilla de 6 días (lunes a sábado) por 15 horas (7:00 a 21:00), como
    /// las acomoda el mapa de horario del profesor. Las materias y actividades salen de los
    /// procedimientos HorarioDeMaterias y HorarioDeActividades.
    /// </summary>
    public class FormCalculaNombramientoProfesor
    {
        /// <summary>
        /// Una celda por día y hora; vacía = hora libre. Una celda ocupada une con '~' 21 campos:
        /// 0 clave de la materia o actividad, 1 clave habitat, 2 nombre, 3 grupo ("000" en actividades),
        /// 4 rpe, 5 "000" = actividad / "001" = materia, 6 ciclo, 7 periodo, 8 fecha del día (dd/mm/aaaa),
        /// 9 día (1-6), 10 hora de la celda, 11 hora de inicio, 12 hora final del bloque, 13 salón,
        /// 14 nombre del salón, 15 días del horario, 16 estatus de la materia, 17 MATERIA/ACTIVIDAD,
        /// 18 firma ("FALSE" = en descarga: no firma ni se edita; "1" = firma), 19 "(falta n/d)",
        /// 20 "(tipo_falta n/d)".
        /// </summary>
        public string[,] INFO_CELDAS = new string[6, 15];

        string CADENA_CONEXION, RPE, CICLO, PERIODO, GRUPO;
        DateTime INICIO, TERMINO;

        public FormCalculaNombramientoProfesor(string conexion, string rpe, string ciclo, string periodo, string grupo,
                                               int d1, int m1, int y1, int d2, int m2, int y2)
        {
            CADENA_CONEXION = conexion;
            RPE = rpe;
            CICLO = ciclo;
            PERIODO = periodo;
            GRUPO = grupo;
            INICIO = new DateTime(y1, m1, d1);
            TERMINO = new DateTime(y2, m2, d2);
        }

        public void calculaNombrameintoProfesor()
        {
            for (int d = 0; d < 6; d++)
                for (int h = 0; h < 15; h++)
                    INFO_CELDAS[d, h] = "";

            // Las actividades se escriben después de las materias: en una hora compartida queda la actividad.
            llenaCeldas(consulta("HorarioDeMaterias"), false);
            llenaCeldas(consulta("HorarioDeActividades"), true);
        }

        DataTable consulta(string procedimiento)
        {
            DataTable tabla = new DataTable();
            SqlDataAdapter adaptador = new SqlDataAdapter(procedimiento, CADENA_CONEXION);
            adaptador.SelectCommand.CommandType = CommandType.StoredProcedure;
            adaptador.SelectCommand.Parameters.AddWithValue("@clave_ciclo_escolar", CICLO);
            adaptador.SelectCommand.Parameters.AddWithValue("@periodo", PERIODO);
            adaptador.SelectCommand.Parameters.AddWithValue("@rpe_profesor", Convert.ToDecimal(RPE));
            adaptador.Fill(tabla);
            return tabla;
        }

        void llenaCeldas(DataTable horario, bool actividades)
        {
            foreach (DataRow r in horario.Rows)
            {
                string dias = r["dias"].ToString();
                int inicio = (int)Convert.ToDecimal(r["hora_inicio"]);
                int final = (int)Convert.ToDecimal(r["hora_final"]);
                string estatus = actividades ? "1" : r["clave_materia_estatus"].ToString();
                for (int p = 0; p < dias.Length; p++)
                {
                    // '1' = lunes ... '6' = sábado; otro carácter no es día.
                    int dia = char.IsDigit(dias[p]) ? dias[p] - '1' : -1;
                    if (dia < 0 || dia > 5 || INICIO.AddDays(dia) > TERMINO) continue;
                    // Hora final exclusiva; fuera de 7:00-21:00 no hay celda.
                    for (int hora = Math.Max(inicio, 7); hora < final && hora <= 21; hora++)
                    {
                        INFO_CELDAS[dia, hora - 7] = string.Join("~", new string[] {
                            r["clave_materia"].ToString().Trim(),
                            r["clave_habitat"].ToString().Trim(),
                            r["nombre_materia"].ToString().Trim().Replace('¥', 'Ñ'),
                            actividades ? "000" : r["clave_grupo"].ToString().Trim(),
                            RPE,
                            actividades ? "000" : "001",
                            CICLO,
                            PERIODO,
                            INICIO.AddDays(dia).ToString("dd/MM/yyyy"),
                            (dia + 1).ToString(),
                            hora.ToString(),
                            inicio.ToString(),
                            final.ToString(),
                            r["clave_salon"].ToString().Trim(),
                            r["nombre_salon"].ToString().Trim(),
                            dias,
                            estatus,
                            r["materia_actividad"].ToString(),
                            estatus == "8" ? "FALSE" : "1",
                            "(falta n/d)",
                            "(tipo_falta n/d)" });
                    }
                }
            }
        }
    }
}
