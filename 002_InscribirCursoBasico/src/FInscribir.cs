/*
 * Enrolls one student, identified by the clave_unica given to the constructor, in every subject of
 * the package assigned to that student when the button is clicked. Inscribir_Curso_Basico runs the
 * steps in order: it reads the student's package and workshop numbers, loads the package's group
 * rows from a stored procedure, and then, for each distinct subject, tries that subject's groups
 * one by one through an insert procedure until one succeeds. Errors are collected in one string
 * passed by ref, and a non-empty result stops the run and is shown in a message box. Each database
 * call opens its own connection from sqlconexion.
 */
using Microsoft.VisualBasic;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Inscribir_Curso_Basico
{
    public partial class FInscribir : Form
    {
        /// <summary>
        /// Set once in the constructor and read by the queries. They fix the student, school
        /// period, plan and career that the enrollment is made for.
        /// </summary>
        private string clave_unica;
        private short generacion;
        private string ciclo;
        private string periodo;
        private short plan;
        private string paquete;
        private string taller;
        private string sqlconexion;
        private string carrera;
        /// <summary>
        /// Only the value "015" changes behavior. It makes ProcesarInscripcionHorario read the tipo
        /// column, so workshop rows are filtered by workshop number.
        /// </summary>
        private string facultad = "";
        private string usuario = "";

        /// <summary>
        /// InitializeComponent runs first so the button exists. No database work happens until
        /// Inscribir_Curso_Basico is called.
        /// </summary>
        public FInscribir(string claveUnica, short generacion, string ciclo, string periodo, short plan, string cadenaConexion, string carrera, string facultad, string usuario)
        {
            InitializeComponent();
            clave_unica = claveUnica;
            this.generacion = generacion;
            this.ciclo = ciclo;
            this.periodo = periodo;
            this.plan = plan;
            sqlconexion = cadenaConexion;
            this.carrera = carrera;
            this.facultad = facultad;
            this.usuario = usuario;
        }

        private void b_inscribir_Click(object sender, EventArgs e)
        {
            Inscribir_Curso_Basico();
        }

        /// <summary>
        /// Returns true only when every step finished with no error text. A value of -1 marks the
        /// package and workshop numbers as not assigned until the student query fills them. An
        /// exception from any step is appended to the collected errors, so the final
        /// ValidarSinErrores call shows them all and returns false.
        /// </summary>
        public bool Inscribir_Curso_Basico()
        {
            short numPaquete = -1;
            short noTaller = -1;
            string errores = "";
            DataTable DTPaquetes = new DataTable();

            try
            {
                CargarInformacion(ref numPaquete, ref noTaller, ref errores, ref DTPaquetes);
                // Stops before any insert if the student or the package rows could not be found.
                if (!ValidarSinErrores(errores)) return false;

                ProcesarInscripcionHorario(noTaller, DTPaquetes, ref errores);
                // A failed subject does not stop the loop, so all failed subjects are listed
                // together in this one message.
                if (!ValidarSinErrores(errores)) return false;
            }
            catch (Exception ex)
            {
                errores += "\r\nExcepción: " + ex.Message;
            }

            return ValidarSinErrores(errores);
        }

        /// <summary>
        /// Shows a non-empty error text as a modal error box. Each caller returns right after a
        /// false result, so one failed run produces one message.
        /// </summary>
        private bool ValidarSinErrores(string errores)
        {
            if (!string.IsNullOrEmpty(errores))
            {
                MessageBox.Show(errores, "ERROR AL INTENTAR INSCRIBIR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            return true;
        }

        private void CargarInformacion(ref short numPaquete, ref short numTaller, ref string errores, ref DataTable DTPaquetes)
        {
            // The package table is queried only when a package number was found. Otherwise errores
            // already holds the reason.
            if (ObtenerNumPaqueteYTaller(ref numPaquete, ref numTaller, ref errores))
            {
                DTPaquetes = Consulta_Datos_Inscripcion_BD(numPaquete);
                // An empty table means the package has no groups for this cycle, period, career
                // and plan, and the run stops.
                if (DTPaquetes == null || DTPaquetes.Rows.Count == 0)
                    errores = "No se encontraron registrados paquetes.";
            }
        }

        private bool ObtenerNumPaqueteYTaller(ref short numPaquete, ref short numTaller, ref string errores)
        {
            if (Consulta_Datos_Alumno_TE(ref numPaquete, ref numTaller) == false)
            {
                errores = (string.IsNullOrEmpty(errores) ? "" : "\r\n") + "No se encontró al alumno.";
                return false;
            }
            if (numPaquete == -1)
            {
                errores = (string.IsNullOrEmpty(errores) ? "" : "\r\n") + "No es posible inscribir las materias, falta asignarle un 'no. de paquete'";
                return false;
            }
            // A student with no workshop number falls back to the package number. For example,
            // package 3 with a NULL no_taller gives workshop 3.
            numTaller = Convert.ToInt16(Interaction.IIf(numTaller == -1, numPaquete, numTaller));
            return true;
        }

        private void ProcesarInscripcionHorario(short noTaller, DataTable DTPaquetes, ref string errores)
        {
            // The table has one row per group, so a subject with three groups appears three times.
            // This list makes sure such a subject is still enrolled only once.
            List<decimal> Materias_Migradas = new List<decimal>();

            foreach (DataRow DRPaquete in DTPaquetes.Rows)
            {
                decimal claveMateria = Convert.ToDecimal(DRPaquete["clave_materia"]);
                string nombreMateria = Convert.ToString(DRPaquete["materia"]);
                // Outside facultad "015", every row is treated as MATERIA, so the workshop filter
                // in ObtenHorariosMateria never applies.
                string tipoMateria = Convert.ToString(facultad == "015" ? DRPaquete["tipo"] : "MATERIA");

                if (Materias_Migradas.Contains(claveMateria)) continue;

                Materias_Migradas.Add(claveMateria);
                DataRow[] Horarios = ObtenHorariosMateria(claveMateria, tipoMateria, noTaller, DTPaquetes);

                InscribirMateria(Horarios, nombreMateria, tipoMateria, ref errores);
            }
        }

        private DataRow[] ObtenHorariosMateria(decimal claveMateria, string tipoMateria, short noTaller, DataTable DTPaquetes)
        {
            // Returns every group row of the subject in table order. For TALLER rows it keeps only
            // those whose clave_paquete, read as a number, equals the workshop number; for
            // example, workshop 2 keeps clave_paquete "02" and drops "03".
            return DTPaquetes.AsEnumerable()
                .Where(row => row.Field<decimal>("clave_materia") == claveMateria &&
                              (tipoMateria != "TALLER" || Convert.ToDouble(row.Field<string>("clave_paquete")) == noTaller))
                .Select(row => row)
                .ToArray();
        }

        /// <summary>
        /// Tries the groups in order and stops at the first accepted insert. Because mensaje is
        /// reset before each try, a subject that fails everywhere is reported with the message from
        /// the last group tried, after its trimmed name. With no rows at all, the subject fails
        /// with an empty message.
        /// </summary>
        private void InscribirMateria(DataRow[] Horarios, string nombreMateria, string tipoMateria, ref string errores)
        {
            bool Inscrito = false;
            string mensaje = "";

            foreach (DataRow DRHorario in Horarios)
            {
                mensaje = "";
                Inscrito = Inserta_Materia_Inscrita_BD(Convert.ToString(DRHorario["clave_materia"]), Convert.ToString(DRHorario["grupo"]), Convert.ToString(DRHorario["rpe_profesor"]), Convert.ToString(DRHorario["nivel"]), Convert.ToString(DRHorario["clave_paquete"]), ref mensaje);
                if (Inscrito) break;
            }

            if (!Inscrito)
                errores += (string.IsNullOrEmpty(errores) ? $"No se pudieron inscribir las siguientes materias:{"\r\n"}" : "\r\n") +
                            $"{nombreMateria.Trim()} - {mensaje}";
        }

        /// <summary>
        /// Fills a table from the Regresa_Paquetes_Grupos procedure. The code here reads its
        /// clave_materia, materia, grupo, rpe_profesor, nivel and clave_paquete columns, plus tipo
        /// for facultad "015". SqlDataAdapter.Fill opens and closes the connection itself.
        /// </summary>
        private DataTable Consulta_Datos_Inscripcion_BD(short numPaquete)
        {
            DataTable DT = new DataTable();

            using (SqlConnection cn = new SqlConnection(sqlconexion))
            using (SqlCommand cmd = new SqlCommand("Regresa_Paquetes_Grupos", cn))
            {
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("@ciclo", SqlDbType.VarChar, 9).Value = ciclo;
                cmd.Parameters.Add("@periodo", SqlDbType.Char, 2).Value = periodo;
                cmd.Parameters.Add("@carrera", SqlDbType.Char, 3).Value = carrera;
                cmd.Parameters.Add("@plan", SqlDbType.Decimal).Value = plan;
                cmd.Parameters.Add("@numPaquete", SqlDbType.Decimal).Value = numPaquete;

                SqlDataAdapter da = new SqlDataAdapter(cmd);
                da.Fill(DT);
            }

            return DT;
        }

        /// <summary>
        /// Returns true when any active row exists for the student, even if both numbers are NULL;
        /// those are then reported as -1. With several active rows, the values from the last row
        /// read are kept.
        /// </summary>
        private bool Consulta_Datos_Alumno_TE(ref short numPaquete, ref short numTaller)
        {
            string sql = "SELECT  no_paquete, no_taller FROM AlumnosCarreras WHERE clave_unica = @clave_unica AND activo = '1'";
            bool Encontrado = false;

            using (SqlConnection sqlClaveUnica = new SqlConnection(sqlconexion))
            using (SqlCommand cmdClaveUnica = new SqlCommand(sql, sqlClaveUnica))
            {
                cmdClaveUnica.Parameters.AddWithValue("@clave_unica", (object)clave_unica ?? DBNull.Value);
                sqlClaveUnica.Open();

                using (SqlDataReader dtrClaveUnica = cmdClaveUnica.ExecuteReader())
                {
                    if (dtrClaveUnica.HasRows)
                    {
                        while (dtrClaveUnica.Read())
                        {
                            numPaquete = Convert.ToInt16(Information.IsDBNull(dtrClaveUnica["no_paquete"]) ? -1 : dtrClaveUnica["no_paquete"]);
                            numTaller = Convert.ToInt16(Information.IsDBNull(dtrClaveUnica["no_taller"]) ? -1 : dtrClaveUnica["no_taller"]);
                        }
                        Encontrado = true;
                    }
                }
            }

            return Encontrado;
        }

        private bool Inserta_Materia_Inscrita_BD(string claveMateria, string claveGrupo, string rpeProfesor, string nivel, string numPaquete, ref string mensaje)
        {
            int resultado = 0;
            using (SqlConnection cn = new SqlConnection(sqlconexion))
            using (SqlCommand cmd = new SqlCommand("Inserta_Materia_InscritaxClaveUnica5", cn))
            {
                cmd.CommandType = CommandType.StoredProcedure;
                var parameters = cmd.Parameters;

                // Several string arguments are bound to numeric parameter types, and ADO.NET
                // converts them when the command runs. A value that does not convert throws, and
                // Inscribir_Curso_Basico records it as an exception message.
                parameters.Add("@clave_unica", SqlDbType.Decimal, 7).Value = clave_unica;
                parameters.Add("@clave_grupo", SqlDbType.VarChar, 3).Value = claveGrupo;
                parameters.Add("@clave_materia", SqlDbType.Decimal, 5).Value = claveMateria;
                parameters.Add("@clave_ciclo_escolar", SqlDbType.Char, 9).Value = ciclo;
                parameters.Add("@periodo", SqlDbType.Char, 2).Value = periodo;
                parameters.Add("@num_oportunidad", SqlDbType.Int).Value = 1;
                parameters.Add("@clave_carrera_materia", SqlDbType.VarChar, 3).Value = carrera;
                parameters.Add("@rpe_profesor", SqlDbType.Decimal, 5).Value = rpeProfesor;
                parameters.Add("@nivel_materia", SqlDbType.SmallInt).Value = nivel;
                parameters.Add("@cadena_autoriza", SqlDbType.VarChar, 230).Value = "";
                parameters.Add("@tipo_modalidad", SqlDbType.Int, 2).Value = 4;
                parameters.Add("@actualiza_inscrito", SqlDbType.Int).Value = 1;
                parameters.Add("@plan", SqlDbType.Int).Value = plan;
                parameters.Add("@carrera", SqlDbType.Char, 3).Value = carrera;
                parameters.Add("@generacion", SqlDbType.Int).Value = generacion;
                parameters.Add("@usuario", SqlDbType.VarChar, 50).Value = usuario;
                parameters.Add("@numPaquete", SqlDbType.VarChar, 2).Value = numPaquete;

                cn.Open();
                using (SqlDataReader dtr = cmd.ExecuteReader())
                {
                    // Only the first row of the result is read. With no row, resultado stays 0 and
                    // the insert counts as failed.
                    if (dtr.Read())
                    {
                        resultado = Convert.ToInt32(dtr["resultado"]);
                        mensaje = dtr["Mensaje"].ToString();
                    }
                }
            }
            // The result codes 1 and 50001 both count as success. Any other code makes
            // InscribirMateria try the subject's next group.
            return resultado == 50001 || resultado == 1;
        }
    }
}
