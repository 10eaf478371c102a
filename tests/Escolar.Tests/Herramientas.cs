using System;
using System.Linq;
using System.Windows.Forms;
using Herramientas;
using Xunit;

namespace Escolar.Tests
{
    // Runs a menu job and gives back the tool windows it opened (stubs/Herramientas), closed again.
    static class Herramientas_Abiertas
    {
        public static Herramienta[] Nuevas(Action trabajo)
        {
            var antes = Application.OpenForms.Cast<Form>().ToList();
            trabajo();
            var nuevas = Application.OpenForms.OfType<Herramienta>().Where(f => !antes.Contains(f)).ToArray();
            foreach (var f in nuevas) f.Close();
            return nuevas;
        }

        // The job opened exactly one window, of the given tool, given these arguments.
        public static void Abre(Type herramienta, Action trabajo, params object[] argumentos)
        {
            var f = Assert.Single(Nuevas(trabajo));
            Assert.IsType(herramienta, f);
            Assert.Equal(argumentos, f.Argumentos);
        }

        // Runs the menu's public method of that name.
        public static Action Trabajo(object menu, string metodo) => () => menu.GetType().GetMethod(metodo).Invoke(menu, null);
    }
}
