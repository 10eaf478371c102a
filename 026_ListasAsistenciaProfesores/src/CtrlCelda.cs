namespace ListasAsistenciaProfesores
{
    /// <summary>
    /// A cell of the week grid: its panel (casilla) and the label over it (info). A struct, since the
    /// form's CELDAS[6, 15] elements are used without being created.
    /// </summary>
    public struct CtrlCelda
    {
        public System.Windows.Forms.Panel casilla;
        public System.Windows.Forms.Label info;
    }
}
