/*
 * Seeds two professors who share a surname, then drives the finder dialog from inside its Shown
 * handler. ShowDialog blocks until the dialog closes, so the search, the row selection and the
 * press of Aceptar all have to happen in that handler. After the dialog returns, the test checks
 * the match count and the RPE and display name the form exposes.
 */
using System.Windows.Forms;
using BuscaProfesores;
using Xunit;

namespace Escolar.Tests
{
    // The professor finder against db/BuscaProfesores: 91451 has an abbreviation, 91452 none.
    public class BuscaProfesoresTests
    {
        [Fact]
        public void Encuentra_al_profesor_por_apellido_y_nombre()
        {
            // Deleting first keeps the insert from colliding with rows left behind by an earlier
            // run.
            Bd.Ejecuta("DELETE FROM Profesores WHERE rpe_profesor IN (91451, 91452)");
            Bd.Ejecuta("INSERT INTO Profesores (rpe_profesor, abreviatura, nombre, apellido_paterno, apellido_materno) VALUES " +
                       "(91451, 'MTRO.', 'JOSE', 'ZAVALETA', 'NUÑEZ'), (91452, NULL, 'JOSEFA', 'ZAVALETA', 'ORTIZ')");
            using (var f = new FormBuscaProfesores(Bd.Cadena))
            {
                int hallados = 0;
                f.Shown += (s, e) =>
                {
                    // The query is typed in lower case, surname first, and the test expects it to
                    // match both seeded rows.
                    f.Controls.Find("textBoxNombre", true)[0].Text = "zavaleta jose";
                    ((Button)f.Controls.Find("buttonBuscar", true)[0]).PerformClick();
                    var rejilla = (DataGridView)f.Controls.Find("dataGridViewProfesores", true)[0];
                    hallados = rejilla.Rows.Count;
                    // Selects the first listed row before accepting. The expected RPE shows that
                    // this is the professor with an abbreviation.
                    rejilla.CurrentCell = rejilla.Rows[0].Cells[0];
                    ((Button)f.Controls.Find("buttonAceptar", true)[0]).PerformClick();
                };
                f.ShowDialog();
                Assert.Equal(2, hallados);   // JOSE and JOSEFA
                Assert.Equal(91451m, f.RPE_ENCONTRADO);
                // The expected display format is both surnames, then the given name, then ", " and
                // the abbreviation.
                Assert.Equal("ZAVALETA NUÑEZ JOSE, MTRO.", f.NOMBRE_ENCONTRADO);
            }
        }
    }
}
