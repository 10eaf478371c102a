namespace ConversacionProfesores.Properties
{
    // The project's resources: the hourglass shown while the pending conversations
    // load is a blank placeholder.
    internal class Resources
    {
        internal static System.Drawing.Bitmap RELOJ
        {
            get { return new System.Drawing.Bitmap(128, 128); }
        }
    }
}
