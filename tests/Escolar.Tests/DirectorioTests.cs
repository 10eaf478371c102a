using System;
using System.IO;
using System.Reflection;
using System.Security.Principal;
using System.Windows.Forms;
using ImprimeMapaDeHorarioDelProfesor;
using Xunit;

namespace Escolar.Tests
{
    // The directory (stubs/Directorio on 127.0.0.1:3890, started by scripts/servicios.sh) reading the users
    // file that this test fills; 027's sign-in is tested through its LoginForm (InscripcionesInicioTests).
    public class DirectorioTests : IDisposable
    {
        const string Usuarios = "/tmp/escolar-directorio.txt";
        readonly string antes = File.Exists(Usuarios) ? File.ReadAllText(Usuarios) : null;

        // The account the forms look up: WindowsIdentity's name without "DOMAIN\" (under Mono, the Unix user).
        static string Cuenta
        {
            get { var n = WindowsIdentity.GetCurrent().Name; return n.Substring(n.IndexOf('\\') + 1); }
        }

        public void Dispose()
        {
            if (antes != null) File.WriteAllText(Usuarios, antes);
        }

        // 004 checks the user's groups on Load: a member of SupervisoresEscolarVisual gets the form with its
        // periods, a user in no allowed group gets it closed before anything loads.
        [Fact]
        public void ImprimeHorarioProfesor_SoloAbreAGruposPermitidos()
        {
            Bd.Ejecuta("DELETE FROM Facultad WHERE id_dependencia = '911'");
            Bd.Ejecuta("INSERT INTO Facultad (id_dependencia, facultad) VALUES ('911', 'DIRECTORIO')");
            File.WriteAllText(Usuarios, Cuenta + ":clave:Profesores,SupervisoresEscolarVisual\n");
            using (var f = new FormImprimeHorarioProfesor(Bd.Cadena))
            {
                f.Show();
                Assert.False(f.IsDisposed);
                Assert.True(f.Visible);
                Assert.NotEqual("", Campo(f, "g_id_dependencia"));
                Assert.NotEmpty(((ComboBox)f.Controls.Find("comboBoxPeriodo", true)[0]).Items);
                f.Close();
            }

            File.WriteAllText(Usuarios, Cuenta + ":clave:Profesores,Alumnos\n");
            using (var f = new FormImprimeHorarioProfesor(Bd.Cadena))
            {
                f.Show();
                Application.DoEvents();
                Assert.True(f.IsDisposed || !f.Visible);
                Assert.Equal("", Campo(f, "g_id_dependencia"));
            }
        }

        static string Campo(Form f, string nombre) =>
            (string)typeof(FormImprimeHorarioProfesor).GetField(nombre, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
    }
}
