namespace ListasAsistenciaProfesores.Properties
{
    // The wait image and the picture shown for a professor without
    // photograph are blank placeholders of the size of the picture boxes that show them.
    internal class Resources
    {
        internal static System.Drawing.Bitmap ESPERA
        {
            get { return new System.Drawing.Bitmap(240, 142); }
        }

        internal static System.Drawing.Bitmap SIN_FOTO
        {
            get { return new System.Drawing.Bitmap(60, 70); }
        }
    }
}
