using System.Collections.Generic;

namespace BoletaCalificaciones.Rendering
{
    public class BoletaCalificacionesDocumento
    {
        public BoletaCalificacionesDocumento()
        {
            Columnas = new List<BoletaColumna>();
            Renglones = new List<BoletaRenglon>();
        }

        public string NombreFacultad { get; set; }
        public string ClaveUnica { get; set; }
        public string NombreAlumno { get; set; }
        public string Carrera { get; set; }
        public string Generacion { get; set; }
        public string CicloPeriodo { get; set; }
        public string Promedio { get; set; }

        /// <summary>
        /// Etiqueta corta del promedio del período seleccionado, por ejemplo "P1" o "Final".
        /// </summary>
        public string EtiquetaPromedio { get; set; }

        /// <summary>
        /// Promedio general ya formateado para la fila inferior del bloque de datos del alumno.
        /// </summary>
        public string PromedioGeneral { get; set; }

        public string LeyendaAcronimos { get; set; }

        public byte[] LogoJalvivio { get; set; }
        public byte[] LogoFacultad { get; set; }
        public byte[] FotografiaAlumno { get; set; }

        public IList<BoletaColumna> Columnas { get; private set; }
        public IList<BoletaRenglon> Renglones { get; private set; }
    }

    public class BoletaColumna
    {
        public string Campo { get; set; }
        public string Encabezado { get; set; }

        /// <summary>Ancho ideal en centímetros.</summary>
        public double AnchoCm { get; set; }

        /// <summary>Ancho mínimo en centímetros. Si el renglón requiere más espacio, la altura crece.</summary>
        public double AnchoMinimoCm { get; set; }

        public bool EsFlexible { get; set; }
    }

    public class BoletaRenglon
    {
        public BoletaRenglon()
        {
            Celdas = new List<BoletaCelda>();
        }

        public IList<BoletaCelda> Celdas { get; private set; }
    }

    public class BoletaCelda
    {
        public string Texto { get; set; }
        public bool Deshabilitada { get; set; }
    }
}
