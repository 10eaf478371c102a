/*
 * Builds a two-column report card in memory, renders it to PDF bytes and checks the result by
 * extracting the page text with an external tool. Boleta supplies fixed header fields plus one row
 * per subject, and Texto turns the bytes into plain text through a temporary file. The three tests
 * cover the header, grades and photo; header repetition when rows overflow a page; and rejection
 * of columns wider than a letter sheet.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Text;
using BoletaCalificaciones.Rendering;
using Xunit;

namespace Escolar.Tests
{
    // 024: a report card becomes a PDF (PDFsharp 6.2.4, DejaVu fonts); its text is read back with pdftotext (poppler-utils).
    public class BoletaCalificacionesRenderingTests
    {
        /// <summary>
        /// Each inner array is a subject name followed by its final grade, and only those two
        /// entries are read. An array with fewer than two entries throws IndexOutOfRangeException.
        /// </summary>
        static BoletaCalificacionesDocumento Boleta(params string[][] materias)
        {
            var doc = new BoletaCalificacionesDocumento
            {
                NombreFacultad = "Facultad de Ingeniería", ClaveUnica = "116821", NombreAlumno = "Ana López Ruiz",
                Carrera = "Ingeniería Civil", Generacion = "2010", CicloPeriodo = "2011-2012 S1", Promedio = "9.00",
                LeyendaAcronimos = "NP = No presentó   |   SD = Sin derecho",
            };
            // The subject column is the only flexible one and may shrink from 10 cm to 6 cm, while
            // the grade column stays at 2 cm. Cells in each row are added in this same column
            // order.
            doc.Columnas.Add(new BoletaColumna { Campo = "materia", Encabezado = "MATERIA", AnchoCm = 10, AnchoMinimoCm = 6, EsFlexible = true });
            doc.Columnas.Add(new BoletaColumna { Campo = "final", Encabezado = "FINAL", AnchoCm = 2 });
            foreach (string[] m in materias)
            {
                var r = new BoletaRenglon();
                r.Celdas.Add(new BoletaCelda { Texto = m[0] });
                r.Celdas.Add(new BoletaCelda { Texto = m[1] });
                doc.Renglones.Add(r);
            }
            return doc;
        }

        static string Texto(byte[] pdf)
        {
            string archivo = Path.Combine(Path.GetTempPath(), "boleta-024-" + Guid.NewGuid().ToString("N") + ".pdf");
            File.WriteAllBytes(archivo, pdf);
            // The trailing "-" sends the text to standard output, and the quotes keep a temp path
            // with spaces as one argument. Pages come back separated by form feed characters,
            // which the pagination test splits on.
            var p = Process.Start(new ProcessStartInfo("pdftotext", "\"" + archivo + "\" -") { UseShellExecute = false, RedirectStandardOutput = true });
            // The output is read to the end before WaitForExit, so a full pipe buffer cannot block
            // the child process while the test waits.
            string texto = p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            File.Delete(archivo);
            return texto;
        }

        [Fact]
        public void Render_pone_en_el_pdf_al_alumno_y_sus_calificaciones()
        {
            var boleta = Boleta(new[] { "Cálculo Diferencial", "9.5" }, new[] { "Física I", "8.5" });
            using (var foto = new Bitmap(40, 50))
            using (var png = new MemoryStream())
            {
                // A blank 40x50 bitmap saved as PNG gives the renderer real image bytes for the
                // student photo.
                foto.Save(png, ImageFormat.Png);
                boleta.FotografiaAlumno = png.ToArray();
            }

            byte[] pdf = BoletaCalificacionesPdfRenderer.Render(boleta);

            string texto = Texto(pdf);
            // The test expects the name, career and period label in upper case, with a "PERÍODO"
            // prefix, while subject names keep their original case.
            foreach (string s in new[] { "ANA LÓPEZ RUIZ", "116821", "INGENIERÍA CIVIL", "PERÍODO 2011-2012 S1", "Cálculo Diferencial", "9.5", "Física I", "8.5", "NP = No presentó" })
                Assert.Contains(s, texto);
            // Searches the raw PDF bytes for the image subtype key, which is present only if the
            // photo was embedded as an image object.
            Assert.Contains("/Subtype/Image", Encoding.ASCII.GetString(pdf));
        }

        [Fact]
        public void Render_repite_los_encabezados_en_cada_pagina_nueva()
        {
            // Forty rows are more than one letter page holds, so the table must continue on a new
            // page.
            var materias = Enumerable.Range(1, 40).Select(i => new[] { "Materia " + i, "8" }).ToArray();

            // Drops the empty fragment after the last form feed so that only real pages are
            // counted.
            string[] paginas = Texto(BoletaCalificacionesPdfRenderer.Render(Boleta(materias))).Split('\f').Where(p => p.Trim().Length > 0).ToArray();

            Assert.True(paginas.Length > 1);
            Assert.All(paginas, p => { Assert.Contains("BOLETA DE CALIFICACIONES", p); Assert.Contains("MATERIA", p); });
            Assert.Contains("Materia 40", paginas.Last());
        }

        [Fact]
        public void Render_rechaza_columnas_que_no_caben_en_hoja_carta()
        {
            var doc = Boleta(new[] { "Cálculo", "9" });
            // Even with the flexible column at its 6 cm minimum, the total is 6 + 2 + 20 = 28 cm.
            // That is wider than a 21.59 cm letter sheet, so Render must throw.
            doc.Columnas.Add(new BoletaColumna { Campo = "extra", Encabezado = "EXTRA", AnchoCm = 20 });

            var e = Assert.Throws<InvalidOperationException>(() => BoletaCalificacionesPdfRenderer.Render(doc));
            Assert.Contains("demasiadas columnas", e.Message);
        }
    }
}
