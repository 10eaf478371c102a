/*
 * Lists the two execution origins a render call can specify.
 */
namespace BoletaCalificaciones.Rendering
{
    public enum BoletaOrigenEjecucion
    {
        Web,
        Windows
    }
}
