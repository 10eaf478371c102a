using System.Windows.Forms;

namespace Calcular_Ciclo_Periodo
{
    /// <summary>
    /// What the curricular map offers the dialogs it opens: marking the button of a subject, its
    /// X moved right by the map's fixed left margin.
    /// </summary>
    public interface IAutorizaciones
    {
        void Dibuja_Marcado(Button boton, short ancho_fijo_izq);
    }
}
