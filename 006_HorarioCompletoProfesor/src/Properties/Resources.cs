namespace HorarioCompletoProfesor.Properties
{
    // The project's resources: the wait image is a blank placeholder of the size of the
    // picture box that shows it.
    internal class Resources
    {
        internal static System.Drawing.Bitmap RELOJ
        {
            get { return new System.Drawing.Bitmap(260, 150); }
        }
    }
}
