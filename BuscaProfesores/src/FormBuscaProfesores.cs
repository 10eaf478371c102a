#region LIBRERÍAS USADAS
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
#endregion

#region DOCUMENTACIÓN

/*
 * Diálogo para buscar a un profesor por su nombre (apellidos y nombre). Al cerrarse deja en
 * RPE_ENCONTRADO el RPE del profesor elegido (-1 si no se eligió ninguno) y en NOMBRE_ENCONTRADO
 * su nombre, seguido de ", " y su abreviatura cuando la tiene.
 * Lo usan ConversacionProfesores y ListasAsistenciaProfesores.
*/

#endregion

namespace BuscaProfesores
{
    public partial class FormBuscaProfesores : Form
    {
        #region VARIABLES DEL FORMULARIO
        string CADENA_CONEXION = "";                 // Para conectarnos a escolar
        public decimal RPE_ENCONTRADO { get; private set; } = -1;  // RPE del profesor elegido, -1 = ninguno
        public string NOMBRE_ENCONTRADO { get; private set; } = "";  // "APELLIDOS NOMBRE[, ABREVIATURA]"
        #endregion

        #region CONSTRUCTOR
        public FormBuscaProfesores(string conexion)
        {
            CADENA_CONEXION = conexion;
            InitializeComponent();
        }
        #endregion

        #region EVENTOS
        /// <summary>
        /// Busca los profesores cuyo nombre contiene las palabras escritas, en ese orden
        /// </summary>
        private void buttonBuscar_Click(object sender, EventArgs e)
        {
            DataTable profesores = new DataTable();
            SqlDataAdapter sql_data = new SqlDataAdapter("BuscaProfesores", CADENA_CONEXION);
            sql_data.SelectCommand.CommandType = CommandType.StoredProcedure;
            sql_data.SelectCommand.Parameters.AddWithValue("@nombre", textBoxNombre.Text.Trim());
            sql_data.Fill(profesores);
            dataGridViewProfesores.DataSource = profesores;
        }
        /// <summary>
        /// Se queda con el profesor seleccionado (si lo hay) y cierra
        /// </summary>
        private void buttonAceptar_Click(object sender, EventArgs e)
        {
            DataGridViewRow row = dataGridViewProfesores.CurrentRow;
            if (row != null)
            {
                RPE_ENCONTRADO = Convert.ToDecimal(row.Cells["rpe_profesor"].Value);
                string abreviatura = row.Cells["abreviatura"].Value.ToString().Trim();
                NOMBRE_ENCONTRADO = row.Cells["nombre"].Value.ToString() + (abreviatura == "" ? "" : ", " + abreviatura);
            }
            Close();
        }
        private void buttonCancelar_Click(object sender, EventArgs e)
        {
            Close();
        }
        private void dataGridViewProfesores_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0) buttonAceptar.PerformClick();
        }
        #endregion
    }
}
