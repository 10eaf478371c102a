/*
 * Arma turns an empty form into a fixed-size dialog: a read-only multiline message box named
 * textBoxMensaje with a row of buttons along its foot, each built as a tuple by Boton. Each of the
 * four form classes calls Arma in its constructor, and FormDefineSubEntidad then resizes the
 * message box and adds its own input controls. FormDefineSubEntidad and the two confirmation forms
 * copy their answer into public fields on FormClosing, so a caller reads those fields after the
 * dialog closes. Each button's DialogResult is what closes a modal dialog.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace ListasAsistenciaProfesores
{
    // The four small dialogs of the form: the sub-entity choice of faculty 015 and three notices.
    static class Aviso
    {
        // A dialog with a read-only message and the given buttons (name, text, result) along its foot.
        public static void Arma(Form forma, string titulo, string mensaje, params Tuple<string, string, DialogResult>[] botones)
        {
            forma.Text = titulo;
            // At 520x300, the 500x240 message box at (10,10) ends at y=250, leaving y=260 for the
            // 28-pixel buttons, which end at 288.
            forma.ClientSize = new Size(520, 300);
            forma.FormBorderStyle = FormBorderStyle.FixedDialog;
            forma.StartPosition = FormStartPosition.CenterParent;
            forma.MaximizeBox = forma.MinimizeBox = false;
            forma.Controls.Add(new TextBox { Name = "textBoxMensaje", Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical,
                                             Location = new Point(10, 10), Size = new Size(500, 240), Text = mensaje });
            // Buttons run right to left, 110 wide with 20-pixel gaps: i=0 at x=400, i=1 at 270,
            // i=2 at 140, i=3 at 10; a fifth would start at x=-120, off the left edge.
            for (int i = 0; i < botones.Length; i++)
            {
                var boton = new Button { Name = botones[i].Item1, Text = botones[i].Item2, DialogResult = botones[i].Item3,
                                         Location = new Point(400 - i * 130, 260), Size = new Size(110, 28) };
                forma.Controls.Add(boton);
                // Only the first button becomes AcceptButton, so Enter triggers it; in the
                // two-button dialogs that is the OK one. No CancelButton is set.
                if (i == 0) forma.AcceptButton = boton;
            }
        }

        public static Tuple<string, string, DialogResult> Boton(string nombre, string texto, DialogResult resultado)
        {
            return Tuple.Create(nombre, texto, resultado);
        }
    }

    /// <summary>Faculty 015: the sub-entity whose professors are reviewed ("%" = all) and whether the schedule is mixed.</summary>
    public class FormDefineSubEntidad : Form
    {
        /// <summary>
        /// Holds "%" until the form closes, and again after closing if the text box was left blank.
        /// </summary>
        public string CLAVE_SUBENTIDAD = "%";
        public int JORNADA_LIBRE = 0;
        private TextBox textBoxSubEntidad;
        private CheckBox checkBoxJornadaMixta;

        public FormDefineSubEntidad()
        {
            Aviso.Arma(this, "SUB-ENTIDAD", "Clave de la sub-entidad de los profesores que se revisarán (vacío = todas):",
                       Aviso.Boton("buttonAceptar", "ACEPTAR", DialogResult.OK));
            // Shrinking the message to 40 pixels (ending at y=50) frees room for the text box at
            // y=60 and the check box at y=90.
            Controls["textBoxMensaje"].Height = 40;
            textBoxSubEntidad = new TextBox { Name = "textBoxSubEntidad", Location = new Point(10, 60), Size = new Size(200, 20) };
            checkBoxJornadaMixta = new CheckBox { Name = "checkBoxJornadaMixta", Text = "JORNADA MIXTA", Location = new Point(10, 90), Size = new Size(200, 20) };
            Controls.Add(textBoxSubEntidad);
            Controls.Add(checkBoxJornadaMixta);
            // FormClosing fires on every close, including the title-bar close button, so both
            // fields always reflect the controls afterwards.
            FormClosing += (s, e) =>
            {
                // A blank or whitespace-only entry becomes "%"; otherwise the trimmed text is
                // kept, e.g. "  12 " gives "12".
                CLAVE_SUBENTIDAD = textBoxSubEntidad.Text.Trim() == "" ? "%" : textBoxSubEntidad.Text.Trim();
                // An unchecked box gives 0 and a checked one gives 1.
                JORNADA_LIBRE = checkBoxJornadaMixta.Checked ? 1 : 0;
            };
        }
    }

    /// <summary>Absences that only partly match their schedule; ACEPTAR = trim them to it.</summary>
    public class FormAvisoFaltasCuadranParcialmente : Form
    {
        public bool ACEPTAR = false;

        public FormAvisoFaltasCuadranParcialmente(string mensaje)
        {
            Aviso.Arma(this, "FALTAS QUE CUADRAN PARCIALMENTE CON EL HORARIO",
                       "Las siguientes faltas cubren horas fuera del horario de la materia. ¿Ajustarlas al horario?\r\n\r\n" + mensaje,
                       Aviso.Boton("buttonAceptar", "AJUSTAR", DialogResult.OK), Aviso.Boton("buttonCancelar", "NO AJUSTAR", DialogResult.Cancel));
            // ACEPTAR is true only when the dialog closes with DialogResult OK, that is, through
            // the AJUSTAR button; any other way of closing leaves it false.
            FormClosing += (s, e) => ACEPTAR = DialogResult == DialogResult.OK;
        }
    }

    /// <summary>The adjustments just made to absences.</summary>
    public class FormAvisoAjustesRealizados : Form
    {
        public FormAvisoAjustesRealizados(string mensaje)
        {
            // A single OK button; no answer is recorded.
            Aviso.Arma(this, "AJUSTES REALIZADOS", mensaje, Aviso.Boton("buttonAceptar", "ACEPTAR", DialogResult.OK));
        }
    }

    /// <summary>Confirms deleting the absences that match no class day; ACEPTAR = delete.</summary>
    public class FormAvisoQuitaFaltas : Form
    {
        public bool ACEPTAR = false;

        public FormAvisoQuitaFaltas()
        {
            Aviso.Arma(this, "ATENCIÓN", "Hay faltas registradas que no corresponden a ningún día de clase del profesor. ¿Eliminarlas?",
                       Aviso.Boton("buttonAceptar", "ELIMINAR", DialogResult.OK), Aviso.Boton("buttonCancelar", "CANCELAR", DialogResult.Cancel));
            // Same rule as the partial-absence dialog: only ELIMINAR sets ACEPTAR to true.
            FormClosing += (s, e) => ACEPTAR = DialogResult == DialogResult.OK;
        }
    }
}
