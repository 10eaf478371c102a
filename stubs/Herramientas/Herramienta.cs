// Stand-in for the tools of the larger staff program that the menu parts open and that the code
// base does not hold: the window each of them shares, which shows the tool's name as its title
// and, one a line, the arguments the menu gave it.
using System.Linq;
using System.Windows.Forms;

namespace Herramientas
{
    public class Herramienta : Form
    {
        /// <summary>The arguments the caller passed to the constructor, in order.</summary>
        public object[] Argumentos { get; }

        public Herramienta(params object[] argumentos)
        {
            Argumentos = argumentos;
            Text = GetType().FullName;
            Width = 600;
            var lista = new ListBox { Name = "listBoxArgumentos", Dock = DockStyle.Fill };
            lista.Items.AddRange(argumentos.Select(a => a ?? "(null)").ToArray());
            Controls.Add(lista);
        }
    }
}
