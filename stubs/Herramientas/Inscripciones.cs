// Stand-ins for the windows of the larger program's tools that the enrolment map (027) and the
// enrolment choice (021) open: authorizations and revalidations of subjects, the enrolment by
// schedule, the direct kardex insert and the irregular enrolment. Each takes what its caller
// gives, lets the user choose, and gives back what the caller reads.
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;
using Calcular_Ciclo_Periodo;
using Calcular_No_Oportunidad;
using Herramientas;
using ForAll = Compartida.ForAll;

namespace AutorizacionesMaterias
{
    public class FAutoriza : Herramienta
    {
        public enum TIPO_PLAN { NUEVO, TEMPORAL, APLICA_ULTIMO, NO_APLICA_ULTIMO }

        public FAutoriza(params object[] argumentos) : base(argumentos) { }
    }

    public class FElectivaComplementaria : Herramienta
    {
        public FElectivaComplementaria(params object[] argumentos) : base(argumentos) { }
    }

    /// <summary>Imported by the map; nothing of it is used.</summary>
    public static class EstadosPanesFlotantes { }

    /// <summary>
    /// The revalidations found for a subject that exclude one another: the user ticks those to
    /// use. Resultado is true when accepted with at least one ticked; LMateriasRevalidadas then
    /// holds the ticked ones (MAT_REV_USADAA).
    /// </summary>
    public class FRevalidacionExluyente : Form
    {
        public bool Resultado { get; private set; }
        public ArrayList LMateriasRevalidadas { get; private set; }
        internal readonly CheckedListBox lista = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
        internal readonly Button bAceptar = new Button { Text = "Aceptar", Dock = DockStyle.Bottom };
        private readonly ArrayList revalidadas;

        public FRevalidacionExluyente(ArrayList LMateriasRevalidadas, ArrayList list_materias)
        {
            revalidadas = LMateriasRevalidadas ?? new ArrayList();
            this.LMateriasRevalidadas = new ArrayList();
            Text = "Seleccione las materias con que revalida";
            var compartida = new ForAll();
            foreach (ForAll.MAT_REV_USADAA m in revalidadas)
                lista.Items.Add(m.CLaveRevalidada() + " " + compartida.Busca_Nombre_Materia2(m.CLaveRevalidada(), list_materias)
                                + " -> " + m.Clave() + " " + compartida.Busca_Nombre_Materia2(m.Clave(), list_materias));
            Controls.Add(lista);
            Controls.Add(bAceptar);
            bAceptar.Click += (s, e) =>
            {
                foreach (int i in lista.CheckedIndices) this.LMateriasRevalidadas.Add(revalidadas[i]);
                Resultado = this.LMateriasRevalidadas.Count > 0;
                Close();
            };
        }
    }

    /// <summary>
    /// Temporary revalidation of a subject: the user chooses, among the subjects of the student's
    /// latest plan, those to take instead of clave_materia; authorizing records them in
    /// RevalidacionesTemporales for the inscription period. Mostrar_Dialogo_Autoriza is true once
    /// recorded.
    /// </summary>
    public class FRevalidacionesVarias : Form
    {
        public enum TIPO_PLAN { NUEVO, TEMPORAL, APLICA_ULTIMO, NO_APLICA_ULTIMO }
        public enum EDOMATERIA { }
        public enum VALIDA_NIVEL_PLAN_ESTUDIO { }

        private readonly string conexion, clave, carrera, clave_materia;
        private readonly int ultimo_plan;
        private readonly CicloEscolar ciclo;
        private bool autorizo;
        internal readonly CheckedListBox lista = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
        internal readonly Button bAutorizar = new Button { Text = "Autorizar", Dock = DockStyle.Bottom };

        public FRevalidacionesVarias(string conexion, string clave, TIPO_PLAN tipo_plan, int ultimo_plan, string carrera, short area_especializacion,
            CicloEscolar ciclo, string clave_materia, string nombre_materia, string nivel, EDOMATERIA edo_materia, VALIDA_NIVEL_PLAN_ESTUDIO valida_nivel,
            bool tiene_requisitos, bool nivel_valido, bool aplico_corte, short generacion, string plan, string grupos, bool es_ingles, bool mostrar, char clave_grado)
        {
            this.conexion = conexion; this.clave = clave; this.carrera = carrera; this.clave_materia = clave_materia;
            this.ultimo_plan = ultimo_plan; this.ciclo = ciclo;
            Text = "Revalidar " + clave_materia + " " + nombre_materia + " con:";
            Controls.Add(lista);
            Controls.Add(bAutorizar);
            bAutorizar.Click += (s, e) => Autoriza();
        }

        public bool Mostrar_Dialogo_Autoriza()
        {
            var materias = new DataTable();
            using (var da = new SqlDataAdapter("SELECT m.clave_materia, m.nombre FROM MateriasxPlan mp JOIN Materias m ON m.clave_materia = mp.clave_materia" +
                " WHERE mp.clave_carrera = @carrera AND mp.clave_plan_estudios = @plan AND mp.clave_materia <> @materia ORDER BY m.nombre", conexion))
            {
                da.SelectCommand.Parameters.AddWithValue("@carrera", carrera);
                da.SelectCommand.Parameters.AddWithValue("@plan", ultimo_plan);
                da.SelectCommand.Parameters.AddWithValue("@materia", int.Parse(clave_materia));
                da.Fill(materias);
            }
            foreach (DataRow r in materias.Rows) lista.Items.Add(r["clave_materia"] + " " + r["nombre"]);
            ShowDialog();
            return autorizo;
        }

        private void Autoriza()
        {
            using (var cn = new SqlConnection(conexion))
            {
                cn.Open();
                foreach (string item in lista.CheckedItems)
                    using (var cmd = new SqlCommand("INSERT INTO RevalidacionesTemporales (clave_unica, clave_ciclo_escolar, periodo, clave_materia_inscribir, clave_materia_revalidada)" +
                        " VALUES (@clave, @ciclo, @periodo, @materia, @revalidada)", cn))
                    {
                        cmd.Parameters.AddWithValue("@clave", int.Parse(clave));
                        cmd.Parameters.AddWithValue("@ciclo", ciclo.Ciclo);
                        cmd.Parameters.AddWithValue("@periodo", ciclo.Periodo);
                        cmd.Parameters.AddWithValue("@materia", int.Parse(clave_materia));
                        cmd.Parameters.AddWithValue("@revalidada", int.Parse(item.Split(' ')[0]));
                        cmd.ExecuteNonQuery();
                        autorizo = true;
                    }
            }
            Close();
        }
    }
}

namespace Consultas_Alumnos
{
    /// <summary>
    /// Enrolment by days and hours: the student's pre-enrolled subjects with a group to type for
    /// each; Inscribir enrols those given a group (table Inscripciones of the inscription period),
    /// which the map reads back when the window closes.
    /// </summary>
    public class FMapaHorario : Form
    {
        private readonly string conexion, clave, carrera, plan;
        private readonly CicloEscolar ciclo;
        internal readonly DataGridView dgvMaterias = new DataGridView { Dock = DockStyle.Fill, AllowUserToAddRows = false };
        internal readonly Button bInscribir = new Button { Text = "Inscribir", Dock = DockStyle.Bottom };

        public FMapaHorario(string conexion, string clave, CicloEscolar ciclo, SqlConnection sqlConnection, string carrera, string nombres, byte[] fotografia,
            ArrayList list_mat_preinscritas, ForAll compartida, string nombre, ForAll.TIPOS_PROCESOS tipo_proceso, ForAll.EDO_INSCRIPCION edo_inscripcion,
            ArrayList list_mat_solicita_alta, ArrayList list_mat_revalidadas_encontrada, char tipo_alumno, string plan, ForAll.EDOMATERIAS edo_materia,
            ForAll.PROCESO_FINAL_REALIZAR proceso_final, ArrayList list_matrevalidadas, int ultimo_plan, ForAll.MODALIDAD modalidad, string facultad,
            string usuario, string clave_grado, short nivel, int generacion, bool prueba_ingles, ArrayList list_materias, DataTable DT_Ingles)
        {
            this.conexion = conexion; this.clave = clave; this.ciclo = ciclo; this.carrera = carrera; this.plan = plan;
            Text = "Inscribir por Días/Horas: " + clave + " " + nombre;
            Width = 600;
            dgvMaterias.Columns.Add("clave_materia", "Clave");
            dgvMaterias.Columns.Add("materia", "Materia");
            dgvMaterias.Columns.Add("clave_grupo", "Grupo");
            dgvMaterias.Columns[0].ReadOnly = dgvMaterias.Columns[1].ReadOnly = true;
            foreach (ForAll.MAT_PRE_INSCRITAA m in list_mat_preinscritas ?? new ArrayList())
                dgvMaterias.Rows.Add(m.ClaveMateria, compartida.Busca_Nombre_Materia2(m.ClaveMateria, list_materias), "");
            Controls.Add(dgvMaterias);
            Controls.Add(bInscribir);
            bInscribir.Click += (s, e) => Inscribe();
        }

        public void Mostrar_Dialogo_MapaHorario(Form padre, ArrayList lNoInscritas, Cursor cursor, ArrayList list_mat_solicita_alta)
        {
            ShowDialog(padre);
        }

        private void Inscribe()
        {
            dgvMaterias.EndEdit();
            using (var cn = new SqlConnection(conexion))
            {
                cn.Open();
                foreach (DataGridViewRow r in dgvMaterias.Rows)
                {
                    string grupo = Convert.ToString(r.Cells["clave_grupo"].Value).Trim();
                    if (grupo == "") continue;
                    using (var cmd = new SqlCommand("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios)" +
                        " VALUES (@clave, @ciclo, @periodo, @materia, @grupo, @carrera, @plan)", cn))
                    {
                        cmd.Parameters.AddWithValue("@clave", int.Parse(clave));
                        cmd.Parameters.AddWithValue("@ciclo", ciclo.Ciclo);
                        cmd.Parameters.AddWithValue("@periodo", ciclo.Periodo);
                        cmd.Parameters.AddWithValue("@materia", int.Parse(r.Cells["clave_materia"].Value.ToString()));
                        cmd.Parameters.AddWithValue("@grupo", grupo);
                        cmd.Parameters.AddWithValue("@carrera", carrera);
                        cmd.Parameters.AddWithValue("@plan", int.Parse(plan));
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            Close();
        }
    }
}

namespace Inserta_Kardex_Directo
{
    /// <summary>
    /// Direct insert of a grade in the kardex: on Aceptar the row the user fills (ciclo, periodo,
    /// grade, exam type) is inserted in Kardex for the student, subject, career and plan; a grade in
    /// letters only for a subject that accepts them (aceptaLiterales).
    /// MuestraDialogo gives the dataset back as it came; actualizar tells whether a row was inserted.
    /// </summary>
    public class FInsertaKardexDirecto : Form
    {
        private readonly string claveMateria;
        private readonly DataGridView dgvCalificaciones;
        internal readonly TextBox tbCiclo = new TextBox(), tbPeriodo = new TextBox(), tbCalificacion = new TextBox(), tbTipoExamen = new TextBox { Text = "1" };
        internal readonly Button bAceptar = new Button { Text = "Aceptar" };
        private bool acepto;

        public FInsertaKardexDirecto(bool soloConsulta, string claveMateria, ArrayList list_materias, ArrayList list_matrevalidadas, ArrayList list_revalidadas_encontradas,
            string carrera, short plan, string clave_unica, string modifico, string conexion, int area, short departamento, short nivel_servicio_social,
            short nivel, short generacion, short parciales, DataGridView dgvCalificaciones, bool registroNuevo, char clave_grado, string nombre_materia,
            bool esElectivaLibre, bool aceptaLiterales, string facultad, DataTable DT_Campos, short areaEspecializacion)
        {
            this.claveMateria = claveMateria; this.dgvCalificaciones = dgvCalificaciones;
            Text = "Insertar en kardex: " + claveMateria + " " + nombre_materia;
            var panel = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown };
            panel.Controls.AddRange(new Control[] { new Label { Text = "Ciclo" }, tbCiclo, new Label { Text = "Periodo" }, tbPeriodo,
                new Label { Text = "Calificación" }, tbCalificacion, new Label { Text = "Tipo de examen" }, tbTipoExamen, bAceptar });
            Controls.Add(panel);
            bAceptar.Click += (s, e) =>
            {
                if (!aceptaLiterales && !decimal.TryParse(tbCalificacion.Text, out _))
                {
                    MessageBox.Show("La materia no acepta calificaciones con letra", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
                string msg = Inserta(conexion, clave_unica, carrera, plan, parciales, generacion);
                if (msg != "")
                {
                    MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                acepto = true; Close();
            };
        }

        /// <summary>
        /// The attempt and exam type come as 017 works them out for a kardex insert, from the typed
        /// type offset by the partial exams as it reads them; the grade passes as 017's
        /// Validar_Materia_Aprobada reads it (AC, or 5.9 and up). Gives 017's error text, or "".
        /// </summary>
        private string Inserta(string conexion, string clave_unica, string carrera, short plan, short parciales, short generacion)
        {
            short oportunidad = 0, tipo = 0;
            string msg = "";
            new CCalcularNoOportunidad(clave_unica, claveMateria, tbCiclo.Text, tbPeriodo.Text, conexion, (short)(short.Parse(tbTipoExamen.Text) + parciales),
                carrera, plan, parciales).Aplicar_Cacular_Numero_Oportunidad_sabe(ref oportunidad, ref tipo, true, ref msg, generacion);
            if (msg != "") return msg;
            bool aprobada = tbCalificacion.Text == "AC" || decimal.TryParse(tbCalificacion.Text, out decimal calificacion) && calificacion >= 5.9m;
            using (var cn = new SqlConnection(conexion))
            using (var cmd = new SqlCommand("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, clave_tipo_examen," +
                " numero_oportunidad, calificacion, estado_materia, generacion) VALUES (@clave, @materia, @ciclo, @periodo, @carrera, @plan, @tipo, @oportunidad, @calificacion, @estado, @generacion)", cn))
            {
                cmd.Parameters.AddWithValue("@clave", int.Parse(clave_unica));
                cmd.Parameters.AddWithValue("@materia", int.Parse(claveMateria));
                cmd.Parameters.AddWithValue("@ciclo", tbCiclo.Text);
                cmd.Parameters.AddWithValue("@periodo", tbPeriodo.Text);
                cmd.Parameters.AddWithValue("@carrera", carrera);
                cmd.Parameters.AddWithValue("@plan", plan);
                cmd.Parameters.AddWithValue("@tipo", tipo);
                cmd.Parameters.AddWithValue("@oportunidad", oportunidad);
                cmd.Parameters.AddWithValue("@calificacion", tbCalificacion.Text);
                cmd.Parameters.AddWithValue("@estado", aprobada ? "A" : "R");
                cmd.Parameters.AddWithValue("@generacion", generacion);
                cn.Open();
                cmd.ExecuteNonQuery();
            }
            return "";
        }

        public DataSet MuestraDialogo(DataSet calificaciones, Form padre, ref bool actualizar)
        {
            ShowDialog(padre);
            actualizar = acepto;
            return calificaciones;
        }
    }
}

namespace Inscripciones_Irregulares
{
    public class F_InscripcionIrregulares : Herramienta
    {
        public F_InscripcionIrregulares(string clave_unica, string clave_carrera, string ciclo, string periodo, string plan, string conexion, string usuario)
            : base(clave_unica, clave_carrera, ciclo, periodo, plan, conexion, usuario) { }
    }
}
