/*
 * Turns a grade-report document into a landscape Letter PDF and returns its bytes. The static
 * Render checks the input and builds a single-use instance that holds the current page, its
 * graphics and a vertical cursor. It then runs a fixed sequence: create the page, fit the column
 * widths, draw the institutional header with the student block, the table header, the body rows
 * and an optional legend. Each drawing step advances _y. Before each row and before the legend,
 * VerificarEspacio opens a new page and redraws both headers when the content would cross the
 * bottom margin. PdfTools supplies the unit conversion, brushes and word-wrapping helpers used
 * both to measure and to draw rows.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using XFontStyle = PdfSharp.Drawing.XFontStyleEx;

namespace BoletaCalificaciones.Rendering
{
    public partial class BoletaCalificacionesPdfRenderer
    {
        /// <summary>
        /// Applied on all four sides of the page; VerificarEspacio also uses it to place the bottom
        /// limit.
        /// </summary>
        private const double MargenCm = 1.0;

        /// <summary>
        /// AjustarColumnas writes the fitted widths back into this document's column objects, so
        /// the caller's BoletaColumna.AnchoCm values change after rendering.
        /// </summary>
        private readonly BoletaCalificacionesDocumento _documento;
        private readonly BoletaOrigenEjecucion _origenEjecucion;

        /// <summary>
        /// Page state that CrearPagina replaces on every page break; _g always draws on the newest
        /// page.
        /// </summary>
        private PdfDocument _pdf;
        private PdfPage _pagina;
        private XGraphics _g;

        /// <summary>
        /// Cursor and printable area, all in points; _x stays at the left margin while _y moves
        /// down as content is drawn. On Letter landscape (792 × 612 pt), _anchoUtil = 792 − 56.69 ≈
        /// 735.3 pt, about 25.94 cm.
        /// </summary>
        private double _x;
        private double _y;
        private double _anchoUtil;
        private double _altoUtil;

        private readonly XFont _fontTitulo = new XFont("Arial", 12, XFontStyle.Bold);
        private readonly XFont _fontUniversidad = new XFont("Arial", 13, XFontStyle.Regular);
        private readonly XFont _fontSubtitulo = new XFont("Arial", 9, XFontStyle.Bold);
        private readonly XFont _fontFacultad = new XFont("Arial", 9, XFontStyle.Regular);
        private readonly XFont _fontDato = new XFont("Arial", 7.5, XFontStyle.Regular);
        private readonly XFont _fontDatoBold = new XFont("Arial", 7.5, XFontStyle.Bold);
        private readonly XFont _fontImpresion = new XFont("Arial", 5.5, XFontStyle.Regular);
        private readonly XFont _fontHeader = new XFont("Arial", 7, XFontStyle.Bold);
        private readonly XFont _fontBody = new XFont("Arial", 7, XFontStyle.Regular);
        private readonly XFont _fontLeyenda = new XFont("Arial", 7, XFontStyle.Regular);
        /// <summary>
        /// 0.85 cm ≈ 24.1 pt for the header band; 0.58 cm ≈ 16.4 pt is the minimum body row height
        /// before text growth.
        /// </summary>
        private readonly double _altoEncabezadoTabla = PdfTools.Cm(0.85);
        private readonly double _altoFilaBase = PdfTools.Cm(0.58);

        /// <summary>
        /// Private so that each render goes through Render and uses a fresh instance with fresh
        /// page state.
        /// </summary>
        private BoletaCalificacionesPdfRenderer(BoletaCalificacionesDocumento documento, BoletaOrigenEjecucion origenEjecucion)
        {
            _documento = documento;
            _origenEjecucion = origenEjecucion;
        }

        public static byte[] Render(BoletaCalificacionesDocumento documento)
        {
            // The single-argument overload passes Web as the execution origin.
            return Render(documento, BoletaOrigenEjecucion.Web);
        }

        public static byte[] Render(BoletaCalificacionesDocumento documento, BoletaOrigenEjecucion origenEjecucion)
        {
            // Rows may be empty, in which case only the headers and legend are drawn; columns are
            // mandatory because the layout depends on them.
            if (documento == null) throw new ArgumentNullException("documento");
            if (documento.Columnas == null || documento.Columnas.Count == 0)
                throw new InvalidOperationException("No hay columnas para imprimir.");

            BoletaCalificacionesPdfRenderer renderer = new BoletaCalificacionesPdfRenderer(documento, origenEjecucion);
            return renderer.RenderInternal();
        }

        /// <summary>
        /// The order is required: CrearPagina sets _anchoUtil, which AjustarColumnas reads, and the
        /// fitted AnchoCm values must exist before the header and body convert them to points.
        /// </summary>
        private byte[] RenderInternal()
        {
            _pdf = new PdfDocument();
            CrearPagina();
            AjustarColumnas();
            DibujarEncabezadoInstitucional();
            DibujarEncabezadoTabla();
            DibujarCuerpo();
            DibujarLeyenda();

            using (MemoryStream ms = new MemoryStream())
            {
                // Passing false keeps the MemoryStream open so ToArray can still read it inside
                // the using block.
                _pdf.Save(ms, false);
                return ms.ToArray();
            }
        }

        /// <summary>
        /// Each call appends a page, points _g at it and resets the cursor to the top-left margin;
        /// VerificarEspacio relies on this for page breaks.
        /// </summary>
        private void CrearPagina()
        {
            _pagina = _pdf.AddPage();
            _pagina.Size = PageSize.Letter;
            _pagina.Orientation = PageOrientation.Landscape;
            _g = XGraphics.FromPdfPage(_pagina);

            _x = PdfTools.Cm(MargenCm);
            _y = PdfTools.Cm(MargenCm);
            _anchoUtil = _pagina.Width - PdfTools.Cm(MargenCm * 2);
            _altoUtil = _pagina.Height - PdfTools.Cm(MargenCm * 2);
        }

        /// <summary>
        /// Sums ideal and minimum widths separately for fixed and flexible columns. It throws if
        /// even the minimums exceed the usable width. It shrinks fixed columns first, then gives
        /// flexible columns their minimum plus a share of the remaining space. Example: fixed ideal
        /// 20 cm, fixed minimum 14 cm, flexible minimum 8 cm, usable 25.94 cm: the excess is 2.06
        /// cm and the factor is 2.06/6 ≈ 0.343. Fixed columns then total 17.94 cm, which leaves
        /// exactly 8 cm, so flexible columns stay at their minimum.
        /// </summary>
        private void AjustarColumnas()
        {
            double anchoFijoIdeal = 0;
            double anchoFijoMinimo = 0;
            double anchoFlexibleIdeal = 0;
            double anchoFlexibleMinimo = 0;
            int flexibles = 0;

            for (int i = 0; i < _documento.Columnas.Count; i++)
            {
                BoletaColumna col = _documento.Columnas[i];
                double ideal = PdfTools.Cm(col.AnchoCm);
                // A minimum of zero or less means the column cannot shrink below its ideal width.
                double minimo = PdfTools.Cm(col.AnchoMinimoCm > 0 ? col.AnchoMinimoCm : col.AnchoCm);

                if (col.EsFlexible)
                {
                    flexibles++;
                    anchoFlexibleIdeal += ideal;
                    anchoFlexibleMinimo += minimo;
                }
                else
                {
                    anchoFijoIdeal += ideal;
                    anchoFijoMinimo += minimo;
                }
            }

            // After this guard, fixed minimums plus flexible minimums fit. This makes exceso ≤
            // reducible below, so the factor is at most 1.
            if (anchoFijoMinimo + anchoFlexibleMinimo > _anchoUtil)
                throw new InvalidOperationException("La boleta tiene demasiadas columnas visibles para imprimirse en hoja carta.");

            double anchoFijoActual = anchoFijoIdeal;

            // Si con los anchos ideales no cabe, reduce SOLO las columnas fijas.
            // La columna flexible se conserva amplia para editar/leer con comodidad.
            if (anchoFijoIdeal + anchoFlexibleMinimo > _anchoUtil && anchoFijoIdeal > anchoFijoMinimo)
            {
                double exceso = anchoFijoIdeal + anchoFlexibleMinimo - _anchoUtil;
                double reducible = anchoFijoIdeal - anchoFijoMinimo;
                // Every fixed column gives up the same fraction of its own slack (ideal −
                // minimum), so columns with no slack keep their ideal width.
                double factor = exceso / reducible;

                if (factor > 1) factor = 1;

                anchoFijoActual = 0;
                for (int i = 0; i < _documento.Columnas.Count; i++)
                {
                    BoletaColumna col = _documento.Columnas[i];
                    if (col.EsFlexible) continue;

                    double ideal = PdfTools.Cm(col.AnchoCm);
                    double minimo = PdfTools.Cm(col.AnchoMinimoCm > 0 ? col.AnchoMinimoCm : col.AnchoCm);
                    double ajustado = ideal - ((ideal - minimo) * factor);

                    // Stored back in centimetres because every later reader converts AnchoCm with
                    // PdfTools.Cm.
                    col.AnchoCm = ajustado / PdfTools.Cm(1);
                    anchoFijoActual += ajustado;
                }
            }

            // With no flexible columns, fixed columns keep their ideal or shrunk widths and any
            // leftover width is not assigned to a column.
            if (flexibles == 0)
                return;

            // Space left for flexible columns beyond their summed minimums; clamped to zero so
            // that no flexible column drops below its minimum.
            double anchoDisponibleFlexible = _anchoUtil - anchoFijoActual;
            double espacioExtra = anchoDisponibleFlexible - anchoFlexibleMinimo;

            if (espacioExtra < 0)
                espacioExtra = 0;

            for (int i = 0; i < _documento.Columnas.Count; i++)
            {
                BoletaColumna col = _documento.Columnas[i];
                if (!col.EsFlexible) continue;

                double minimo = PdfTools.Cm(col.AnchoMinimoCm > 0 ? col.AnchoMinimoCm : col.AnchoCm);
                // Extra space is split by ideal width, or equally when every flexible ideal is
                // zero. Example: ideals of 6 and 2 cm with 4 cm extra add 3 cm and 1 cm to their
                // minimums.
                double proporcion = anchoFlexibleIdeal == 0
                    ? (1.0 / flexibles)
                    : (PdfTools.Cm(col.AnchoCm) / anchoFlexibleIdeal);

                double ajustado = minimo + (espacioExtra * proporcion);
                col.AnchoCm = ajustado / PdfTools.Cm(1);
            }
        }

        /// <summary>
        /// Two 1.9 cm square logos sit at the outer edges, and the text column is inset 4.7 cm on
        /// each side, hence the 9.4 cm subtracted from the width. The print timestamp uses local
        /// time. This runs again on every new page, so each page repeats the header and the student
        /// block.
        /// </summary>
        private void DibujarEncabezadoInstitucional()
        {
            double top = _y;
            double logoW = PdfTools.Cm(1.9);
            double centroX = _x + PdfTools.Cm(4.7);
            double centroW = _anchoUtil - PdfTools.Cm(9.4);

            DibujarImagen(_documento.LogoJalvivio, _x + PdfTools.Cm(0.7), top + PdfTools.Cm(0.05), logoW, logoW);
            DibujarImagen(_documento.LogoFacultad, _x + _anchoUtil - PdfTools.Cm(2.6), top + PdfTools.Cm(0.05), logoW, logoW);

            PdfTools.DrawTextCenter(_g, "INSTITUTO ESTATAL DEL NORTE", _fontUniversidad, centroX, top, centroW, PdfTools.Cm(0.55));
            PdfTools.DrawTextCenter(_g, Valor(_documento.NombreFacultad), _fontFacultad, centroX, top + PdfTools.Cm(0.62), centroW, PdfTools.Cm(0.35));

            PdfTools.DrawTextCenter(_g, "BOLETA DE CALIFICACIONES", _fontSubtitulo, centroX, top + PdfTools.Cm(1.08), centroW, PdfTools.Cm(0.35));
            PdfTools.DrawTextCenter(_g, "PERÍODO " + Valor(_documento.CicloPeriodo).ToUpperInvariant(), _fontSubtitulo, centroX, top + PdfTools.Cm(1.55), centroW, PdfTools.Cm(0.35));
            string fechaImpresion = "Impresión: " + System.DateTime.Now.ToString("dd/MM/yyyy HH:mm") + " hrs.";
            PdfTools.DrawTextCenter(_g, fechaImpresion, _fontImpresion, centroX, top + PdfTools.Cm(1.92), centroW, PdfTools.Cm(0.25));

            // The student block starts 2.45 cm below the header top, and a 0.25 cm gap follows it
            // before the table.
            _y = top + PdfTools.Cm(2.45);
            DibujarDatosAlumno();
            _y += PdfTools.Cm(0.25);
        }

        /// <summary>
        /// With 16.2 cm total width, a 2.1 cm photo and 2.7 cm labels, the value column is 11.4 cm.
        /// The photo is stretched to the full block height minus a 0.02 cm inset, so its aspect
        /// ratio is not kept.
        /// </summary>
        private void DibujarDatosAlumno()
        {
            // Bloque completo: 16.2 cm de ancho, 2.82 cm de alto.
            // Se centra en cada página para que la boleta quede alineada aunque tenga pocas columnas.
            double anchoBloque = PdfTools.Cm(16.2);
            double anchoFoto = PdfTools.Cm(2.1);
            double labelW = PdfTools.Cm(2.7);
            double valueW = anchoBloque - anchoFoto - labelW;

            double hHeader = PdfTools.Cm(0.42);
            double h = PdfTools.Cm(0.48);
            double hTotal = hHeader + (h * 5);

            // Centering uses the usable width, so the block sits in the same place regardless of
            // how many columns the table has.
            double x = _x + (_anchoUtil - anchoBloque) / 2;
            double top = _y;

            XBrush grisMembretes = new XSolidBrush(XColor.FromArgb(196, 200, 191));

            // Foto alineada a 5 filas de datos. No se recorta.
            _g.DrawRectangle(PdfTools.Linea, x, top, anchoBloque, hTotal);

            double photoX = x;
            double photoY = top;

            _g.DrawRectangle(XBrushes.White, photoX, photoY, anchoFoto, hTotal);
            _g.DrawRectangle(PdfTools.Linea, photoX, photoY, anchoFoto, hTotal);
            DibujarImagen(_documento.FotografiaAlumno, photoX + PdfTools.Cm(0.02), photoY + PdfTools.Cm(0.02), anchoFoto - PdfTools.Cm(0.04), hTotal - PdfTools.Cm(0.04));

            // Label and value cells start immediately to the right of the photo cell.
            double xPares = x + anchoFoto;

            _g.DrawRectangle(grisMembretes, xPares, top, labelW + valueW, hHeader);
            _g.DrawRectangle(PdfTools.Linea, xPares, top, labelW + valueW, hHeader);
            PdfTools.DrawTextCenter(_g, "DATOS DEL ALUMNO", _fontDatoBold, xPares, top, labelW + valueW, hHeader);

            // Rows stack under the 0.42 cm title band at multiples of the 0.48 cm row height.
            DibujarFilaDato(xPares, top + hHeader + (h * 0), labelW, valueW, h, "CLAVE ÚNICA", Valor(_documento.ClaveUnica), grisMembretes);
            DibujarFilaDato(xPares, top + hHeader + (h * 1), labelW, valueW, h, "NOMBRE", Valor(_documento.NombreAlumno).ToUpperInvariant(), grisMembretes);
            DibujarFilaDato(xPares, top + hHeader + (h * 2), labelW, valueW, h, "CARRERA", Valor(_documento.Carrera).ToUpperInvariant(), grisMembretes);
            DibujarFilaDato(xPares, top + hHeader + (h * 3), labelW, valueW, h, "GENERACIÓN", Valor(_documento.Generacion), grisMembretes);
            DibujarFilaDato(xPares, top + hHeader + (h * 4), labelW, valueW, h, "PROMEDIO", TextoPromedios(), grisMembretes);

            _y = top + hTotal;
        }

        /// <summary>
        /// Each cell is filled before it is outlined so the fill does not cover the border. The
        /// value is left-aligned with a 0.15 cm indent and a width trimmed by 0.2 cm.
        /// </summary>
        private void DibujarFilaDato(double x, double y, double labelW, double valueW, double h, string etiqueta, string valor, XBrush fondoEtiqueta)
        {
            _g.DrawRectangle(fondoEtiqueta, x, y, labelW, h);
            _g.DrawRectangle(PdfTools.Linea, x, y, labelW, h);

            _g.DrawRectangle(XBrushes.White, x + labelW, y, valueW, h);
            _g.DrawRectangle(PdfTools.Linea, x + labelW, y, valueW, h);

            PdfTools.DrawTextCenter(_g, etiqueta, _fontDatoBold, x, y, labelW, h);
            PdfTools.DrawTextLeftCenter(_g, valor, _fontDato, x + labelW + PdfTools.Cm(0.15), y, valueW - PdfTools.Cm(0.2), h);
        }

        /// <summary>
        /// Example: label "P1", average "8.5", general "8.9" gives "P1: 8.5    General: 8.9".
        /// Without a general average only the bare period average is returned and the label is
        /// ignored.
        /// </summary>
        private string TextoPromedios()
        {
            string promedio = Valor(_documento.Promedio);
            string general = Valor(_documento.PromedioGeneral);
            string etiqueta = Valor(_documento.EtiquetaPromedio);

            if (etiqueta.Length == 0)
                etiqueta = "del Periodo";

            if (general.Length == 0)
                return promedio;

            return etiqueta + ": " + promedio + "    General: " + general;
        }

        /// <summary>
        /// Missing or empty image bytes draw nothing. DrawImage stretches the image to exactly w ×
        /// h.
        /// </summary>
        private void DibujarImagen(byte[] bytes, double x, double y, double w, double h)
        {
            if (bytes == null || bytes.Length == 0) return;

            try
            {
                using (MemoryStream ms = new MemoryStream(bytes))
                using (XImage image = XImage.FromStream(ms))
                {
                    _g.DrawImage(image, x, y, w, h);
                }
            }
            catch
            {
                // Si una imagen no es válida, no debe bloquear la impresión de la boleta.
            }
        }

        /// <summary>
        /// Fills a full-width gray band. Each header is split on line breaks and its lines are
        /// centered vertically as a group. A vertical line goes at each column's left edge, and a
        /// closing line at the summed width.
        /// </summary>
        private void DibujarEncabezadoTabla()
        {
            _g.DrawRectangle(PdfTools.GrisEncabezado, _x, _y, _anchoUtil, _altoEncabezadoTabla);
            _g.DrawRectangle(PdfTools.Linea, _x, _y, _anchoUtil, _altoEncabezadoTabla);

            double cx = _x;
            for (int i = 0; i < _documento.Columnas.Count; i++)
            {
                BoletaColumna col = _documento.Columnas[i];
                double w = PdfTools.Cm(col.AnchoCm);
                PdfTools.DrawTextMultilineCenter(_g, col.Encabezado, _fontHeader, cx, _y, w, _altoEncabezadoTabla);
                _g.DrawLine(PdfTools.Linea, cx, _y, cx, _y + _altoEncabezadoTabla);
                cx += w;
            }
            _g.DrawLine(PdfTools.Linea, cx, _y, cx, _y + _altoEncabezadoTabla);
            _y += _altoEncabezadoTabla;
        }

        /// <summary>
        /// Each row's height is measured before drawing so that the page-break check and the cell
        /// text use the same height. Rows are drawn one after another from the cursor.
        /// </summary>
        private void DibujarCuerpo()
        {
            for (int r = 0; r < _documento.Renglones.Count; r++)
            {
                BoletaRenglon renglon = _documento.Renglones[r];
                double altoRenglon = CalcularAltoRenglon(renglon);
                VerificarEspacio(altoRenglon);

                // Shades the second, fourth and later even-numbered rows (indexes 1, 3, …).
                if ((r + 1) % 2 == 0)
                    _g.DrawRectangle(PdfTools.GrisAlterno, _x, _y, _anchoUtil, altoRenglon);

                double cx = _x;
                for (int c = 0; c < _documento.Columnas.Count; c++)
                {
                    BoletaColumna col = _documento.Columnas[c];
                    // Rows with fewer cells than columns render the missing cells as empty; extra
                    // cells are ignored.
                    BoletaCelda celda = c < renglon.Celdas.Count ? renglon.Celdas[c] : null;
                    double w = PdfTools.Cm(col.AnchoCm);

                    if (celda != null && celda.Deshabilitada)
                        _g.DrawRectangle(PdfTools.GrisDeshabilitado, cx, _y, w, altoRenglon);

                    string texto = celda == null ? "" : celda.Texto;
                    // Fixed columns center each wrapped line; flexible columns align text to the
                    // top-left.
                    bool centrado = !col.EsFlexible;
                    double paddingX = PdfTools.Cm(0.04);
                    PdfTools.DrawTextWrap(_g, texto, _fontBody, cx + paddingX, _y, w - (paddingX * 2), altoRenglon, centrado);
                    _g.DrawLine(PdfTools.Linea, cx, _y, cx, _y + altoRenglon);
                    cx += w;
                }

                _g.DrawLine(PdfTools.Linea, cx, _y, cx, _y + altoRenglon);
                // Top and bottom borders span the whole usable width, so the previous row's bottom
                // and this row's top coincide.
                _g.DrawLine(PdfTools.Linea, _x, _y, _x + _anchoUtil, _y);
                _g.DrawLine(PdfTools.Linea, _x, _y + altoRenglon, _x + _anchoUtil, _y + altoRenglon);

                _y += altoRenglon;
            }
        }

        /// <summary>
        /// The height is the tallest wrapped cell text, never less than the base height. The width
        /// is reduced by 0.08 cm to match the 0.04 cm padding on each side in DibujarCuerpo, so
        /// measurement and drawing wrap at the same points.
        /// </summary>
        private double CalcularAltoRenglon(BoletaRenglon renglon)
        {
            double alto = _altoFilaBase;

            for (int c = 0; c < _documento.Columnas.Count; c++)
            {
                BoletaColumna col = _documento.Columnas[c];
                BoletaCelda celda = c < renglon.Celdas.Count ? renglon.Celdas[c] : null;
                string texto = celda == null ? "" : celda.Texto;
                double w = PdfTools.Cm(col.AnchoCm) - PdfTools.Cm(0.08);
                double altoTexto = PdfTools.CalcularAltoTexto(_g, texto, _fontBody, w);
                if (altoTexto > alto) alto = altoTexto;
            }

            return alto;
        }

        private void DibujarLeyenda()
        {
            // A null or whitespace-only legend draws nothing.
            if (PdfTools.IsNullOrWhite(_documento.LeyendaAcronimos)) return;

            string leyendaParaPdf = PrepararLeyendaParaPdf(_documento.LeyendaAcronimos);
            double altoLeyenda = PdfTools.CalcularAltoTexto(_g, leyendaParaPdf, _fontLeyenda, _anchoUtil);
            // Reserves the legend height plus 0.25 cm, which covers the 0.15 cm gap added just
            // below.
            VerificarEspacio(altoLeyenda + PdfTools.Cm(0.25));

            _y += PdfTools.Cm(0.15);
            PdfTools.DrawTextWrap(_g, leyendaParaPdf, _fontLeyenda, _x, _y, _anchoUtil, altoLeyenda, false);
        }

        /// <summary>
        /// Splits on the "   |   " separator, trims each entry and turns its spaces into
        /// non-breaking spaces. BuildWrappedLines breaks only at ' ', so entries stay whole and
        /// lines wrap only at the separators. Example: "A = Aprobado   |   R = Reprobado" can break
        /// only between the two entries.
        /// </summary>
        private static string PrepararLeyendaParaPdf(string leyenda)
        {
            string[] partes = leyenda.Split(new string[] { "   |   " }, StringSplitOptions.None);
            for (int i = 0; i < partes.Length; i++)
                partes[i] = partes[i].Trim().Replace(' ', '\u00A0');

            return string.Join("   |   ", partes);
        }

        /// <summary>
        /// The limit is the page height minus the bottom margin. When the next block would cross
        /// it, a new page is started with both headers, and the caller draws at the new _y.
        /// </summary>
        private void VerificarEspacio(double altoNecesario)
        {
            double yLimite = PdfTools.Cm(MargenCm) + _altoUtil;
            if (_y + altoNecesario <= yLimite)
                return;

            CrearPagina();
            DibujarEncabezadoInstitucional();
            DibujarEncabezadoTabla();
        }

        /// <summary>
        /// Turns null into an empty string so callers can concatenate and call ToUpperInvariant
        /// without null checks.
        /// </summary>
        private static string Valor(string s)
        {
            return s == null ? "" : s;
        }
    }

    internal static class PdfTools
    {
        public static readonly XPen Linea = new XPen(XColors.Black, 0.35);
        public static readonly XBrush Negro = XBrushes.Black;
        public static readonly XBrush GrisEncabezado = new XSolidBrush(XColor.FromArgb(230, 230, 230));
        public static readonly XBrush GrisAlterno = new XSolidBrush(XColor.FromArgb(245, 245, 245));
        public static readonly XBrush GrisDeshabilitado = new XSolidBrush(XColor.FromArgb(170, 170, 170));

        public static double Cm(double cm)
        {
            // Points per centimetre: 72 points per inch ÷ 2.54 cm, so 1 cm ≈ 28.35 pt.
            return cm / 2.54 * 72.0;
        }

        public static bool IsNullOrWhite(string s)
        {
            return s == null || s.Trim().Length == 0;
        }

        public static void DrawTextCenter(XGraphics g, string text, XFont font, double x, double y, double w, double h)
        {
            g.DrawString(text ?? "", font, Negro, new XRect(x, y, w, h), XStringFormats.Center);
        }

        public static void DrawTextLeftCenter(XGraphics g, string text, XFont font, double x, double y, double w, double h)
        {
            XStringFormat format = new XStringFormat();
            format.Alignment = XStringAlignment.Near;
            format.LineAlignment = XLineAlignment.Center;
            g.DrawString(text ?? "", font, Negro, new XRect(x, y, w, h), format);
        }

        /// <summary>
        /// Each line gets a rect one font height tall. The block is centered within h and can spill
        /// past it when the lines do not fit.
        /// </summary>
        public static void DrawTextMultilineCenter(XGraphics g, string text, XFont font, double x, double y, double w, double h)
        {
            string[] lines = SplitLines(text);
            double lineHeight = font.GetHeight();
            double totalTextHeight = lineHeight * lines.Length;
            double yy = y + ((h - totalTextHeight) / 2.0);

            for (int i = 0; i < lines.Length; i++)
                g.DrawString(lines[i], font, Negro, new XRect(x, yy + (i * lineHeight), w, lineHeight), XStringFormats.Center);
        }

        /// <summary>
        /// Wraps to width w and centers the block vertically, but never above y. It stops at the
        /// first line that would extend past y + h, so overflowing text is cut rather than drawn
        /// outside the cell.
        /// </summary>
        public static void DrawTextWrap(XGraphics g, string text, XFont font, double x, double y, double w, double h, bool centered)
        {
            List<string> wrapped = BuildWrappedLines(g, text, font, w);
            if (wrapped.Count == 0) return;

            double lineHeight = font.GetHeight();
            double totalTextHeight = lineHeight * wrapped.Count;
            double yy = y + ((h - totalTextHeight) / 2.0);
            if (yy < y) yy = y;

            XStringFormat format = centered ? XStringFormats.Center : XStringFormats.TopLeft;

            for (int i = 0; i < wrapped.Count; i++)
            {
                double currentY = yy + (i * lineHeight);
                if (currentY + lineHeight > y + h) return;
                g.DrawString(wrapped[i], font, Negro, new XRect(x, currentY, w, lineHeight), format);
            }
        }

        /// <summary>
        /// Allows 1.18 times the font height per line plus 0.08 cm, which is more than
        /// DrawTextWrap's plain font-height spacing, so measured cells leave some slack. Empty text
        /// still counts as one line.
        /// </summary>
        public static double CalcularAltoTexto(XGraphics g, string text, XFont font, double w)
        {
            List<string> wrapped = BuildWrappedLines(g, text, font, w);
            int lines = Math.Max(1, wrapped.Count);
            return (font.GetHeight() * 1.18 * lines) + Cm(0.08);
        }

        /// <summary>
        /// Normalizes CRLF and lone CR to LF before splitting; null yields a single empty line.
        /// </summary>
        private static string[] SplitLines(string text)
        {
            if (text == null) return new string[] { "" };
            return text.Replace("\r\n", "\n").Replace("\r", "\n").Split(new char[] { '\n' });
        }

        /// <summary>
        /// Greedy wrap: words are added while the measured width fits. Blank source lines become
        /// empty entries, and runs of spaces collapse because empty words are skipped.
        /// </summary>
        private static List<string> BuildWrappedLines(XGraphics g, string text, XFont font, double w)
        {
            List<string> result = new List<string>();
            string[] originalLines = SplitLines(text);

            for (int k = 0; k < originalLines.Length; k++)
            {
                string line = originalLines[k] == null ? "" : originalLines[k].Trim();
                if (line.Length == 0)
                {
                    result.Add("");
                    continue;
                }

                string[] words = line.Split(new char[] { ' ' });
                string current = "";

                for (int i = 0; i < words.Length; i++)
                {
                    string word = words[i];
                    if (word.Length == 0) continue;

                    string candidate = current.Length == 0 ? word : current + " " + word;

                    // The first word on a line is always accepted, so a word wider than w stays on
                    // its own line unbroken instead of looping or being dropped.
                    if (g.MeasureString(candidate, font).Width <= w || current.Length == 0)
                    {
                        current = candidate;
                    }
                    else
                    {
                        result.Add(current);
                        current = word;
                    }
                }

                if (current.Length > 0) result.Add(current);
            }

            return result;
        }
    }
}
