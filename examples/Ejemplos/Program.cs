using System;
using System.Linq;
using System.Windows.Forms;

namespace Ejemplos
{
    // One case per library that no part of the code base calls yet: it creates the part's real
    // class with the arguments given and shows or prints what it returns.
    static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            Application.EnableVisualStyles();
            string parte = args.Length > 0 ? args[0] : "";
            string[] a = args.Skip(1).ToArray();
            switch (parte)
            {
                case "023":
                    Console.WriteLine(new Belbedex.ExistingDataDialog().Cargar_Dialogo());
                    break;
                case "033":
                    Console.WriteLine(new Mensajes.FMsg1(System.Drawing.Color.LightYellow, Arg(a, 0, "AVISO"), Arg(a, 1, "¿Desea continuar?"), Arg(a, 2, ""), Arg(a, 3, "")).Resultado_Msg1());
                    break;
                case "039":
                    if (a.Length >= 3)
                    {
                        var s = new CompactaHorario.Simplifica(a[0], a[1], a[2]);
                        Console.WriteLine(s.DIAS + "\n--\n" + s.HORAS + "\n--\n" + s.SALONES);
                    }
                    else
                        Application.Run(new CompactaHorario.FormCompactaHorario());
                    break;
                default:
                    Console.Error.WriteLine("uso: Ejemplos <parte> [argumentos]");
                    return 2;
            }
            return 0;
        }

        static string Arg(string[] a, int i, string porOmision) => a.Length > i ? a[i] : porOmision;
    }
}
