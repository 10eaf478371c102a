using System;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security.Principal;
using System.Windows.Forms;
using ImprimeMapaDeHorarioDelProfesor;
using Xunit;

namespace Escolar.Tests
{
    // The directory (stubs/Directorio on 127.0.0.1:3890) and the Windows sign-in (stubs/InicioSesion) on this
    // machine, both reading the users file that these tests fill; scripts/servicios.sh starts them.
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
            using (var f = new FormImprimeHorarioProfesor(InscribirCursoBasicoTests.Cadena))
            {
                f.Show();
                Assert.False(f.IsDisposed);
                Assert.True(f.Visible);
                Assert.NotEqual("", Campo(f, "g_id_dependencia"));
                Assert.NotEmpty(((ComboBox)f.Controls.Find("comboBoxPeriodo", true)[0]).Items);
                f.Close();
            }

            File.WriteAllText(Usuarios, Cuenta + ":clave:Profesores,Alumnos\n");
            using (var f = new FormImprimeHorarioProfesor(InscribirCursoBasicoTests.Cadena))
            {
                f.Show();
                Application.DoEvents();
                Assert.True(f.IsDisposed || !f.Visible);
                Assert.Equal("", Campo(f, "g_id_dependencia"));
            }
        }

        static string Campo(Form f, string nombre) =>
            (string)typeof(FormImprimeHorarioProfesor).GetField(nombre, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);

        // 027 LoginForm's declarations (Declare Auto ... Lib "Advapi32.dll" / Lib " kernel32.dll "), mapped
        // to the sign-in stand-in by the dllmap lines in App.config as in 027's App.config.
        enum LogonType { LOGON32_LOGON_INTERACTIVE = 2 }

        [DllImport("Advapi32.dll", CharSet = CharSet.Auto)]
        static extern int LogonUser(string lpszUsername, string lpszDomain, string lpszPassword, LogonType dwLogonType, int dwLogonProvider, ref IntPtr phToken);

        [DllImport(" kernel32.dll ", CharSet = CharSet.Auto)]
        static extern bool CloseHandle(IntPtr hObject);

        // The sign-in accepts a user of the directory with the right password and refuses a wrong one,
        // judged as 027 judges it: by the token handle.
        [Fact]
        public void LogonUser_AceptaSoloLaContrasenaDelUsuario()
        {
            File.WriteAllText(Usuarios, "a123456:Secreta1:Alumnos\n");
            IntPtr token = IntPtr.Zero;
            LogonUser("a123456", "FH0", "Secreta1", LogonType.LOGON32_LOGON_INTERACTIVE, 0, ref token);
            Assert.NotEqual(IntPtr.Zero, token);
            Assert.True(CloseHandle(token));

            token = IntPtr.Zero;
            LogonUser("a123456", "FH0", "secreta1", LogonType.LOGON32_LOGON_INTERACTIVE, 0, ref token);
            Assert.Equal(IntPtr.Zero, token);
        }
    }
}
