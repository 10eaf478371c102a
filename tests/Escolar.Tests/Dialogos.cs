using System;
using System.Windows.Forms;

namespace Escolar.Tests
{
    // Presses a button of a modal dialog once it is on screen, as the user would.
    static class Dialogos
    {
        public static T Pulsar<T>(Form dialogo, string boton, Func<T> mostrar)
        {
            dialogo.Shown += (s, e) => ((Button)dialogo.Controls.Find(boton, true)[0]).PerformClick();
            return mostrar();
        }
    }
}
