using System;
using System.IO;
using PdfSharp.Fonts;

namespace BoletaCalificaciones.Rendering
{
    public partial class BoletaCalificacionesPdfRenderer
    {
        /// <summary>
        /// Fuera de Windows PDFsharp no encuentra "Arial" por sí solo: antes de crear la primera
        /// fuente se le da un resolver sobre las fuentes DejaVu de Debian (paquete fonts-dejavu-core).
        /// </summary>
        static BoletaCalificacionesPdfRenderer()
        {
            if (GlobalFontSettings.FontResolver == null && Environment.OSVersion.Platform == PlatformID.Unix)
                GlobalFontSettings.FontResolver = new ResolverFuentesDejaVu();
        }

        private class ResolverFuentesDejaVu : IFontResolver
        {
            private const string Carpeta = "/usr/share/fonts/truetype/dejavu";

            // Toda familia se dibuja con DejaVu Sans; la cursiva se simula.
            public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic)
            {
                return new FontResolverInfo(isBold ? "DejaVuSans-Bold" : "DejaVuSans", false, isItalic);
            }

            public byte[] GetFont(string faceName)
            {
                return File.ReadAllBytes(Path.Combine(Carpeta, faceName + ".ttf"));
            }
        }
    }
}
