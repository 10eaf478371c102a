/*
 * Holds one level's subject counts for a student, as read from one row of the level data query,
 * and derives from them whether any subjects are enrolled or taken and how many subjects the level
 * expects. The service filters a list of these objects to find the highest level the student has
 * reached.
 */
using System.Diagnostics;
using System.Data.SqlClient;
namespace Generar_Nivel_Actual
{
    class DatosNivel
    {
        /// <summary>
        /// DebuggerBrowsable Never hides these backing fields from debugger variable windows, so
        /// only the properties show when an instance is inspected.
        /// </summary>
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _Nivel;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _Inscritas;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _Cursadas;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _InscritasOCursadas;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _Optativas;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _Obligatorias;
 
        internal short Nivel
        {
            get { return _Nivel; }
            set { this._Nivel = value; }
        }
 
        internal short Inscritas
        {
            get { return _Inscritas; }
            set { this._Inscritas = value; }
        }
 
        internal short Cursadas
        {
            get { return _Cursadas; }
            set { this._Cursadas = value; }
        }
 
        internal short InscritasOCursadas
        {
            get { return _InscritasOCursadas; }
            set { this._InscritasOCursadas = value; }
        }
 
        internal short Optativas
        {
            get { return _Optativas; }
            set { this._Optativas = value; }
        }
        internal short Obligatorias
        {
            get { return _Obligatorias; }
            set { this._Obligatorias = value; }
        }

        internal bool HayInscritas
        {
            get { return Inscritas > 0; }
        }
 
        internal bool HayCursadas
        {
            get { return Cursadas > 0; }
        }

        /// <summary>
        /// Obligatorias is used whenever it is positive, and Optativas only when it is zero or
        /// below. So 0 obligatorias with 3 optativas gives 3, and 4 with 3 gives 4.
        /// </summary>
        internal short MateriasACursar
        {
            get { return Obligatorias > 0 ? Obligatorias : Optativas; }
        }
        internal DatosNivel(
            short nivel, 
            short inscritas, 
            short cursadas, 
            short inscritasOCursadas, 
            short optativas, 
            short obligatorias )
        {
            Nivel = nivel;
            Inscritas = inscritas;
            Cursadas = cursadas;
            InscritasOCursadas = inscritasOCursadas;
            Optativas = optativas;
            Obligatorias = obligatorias;
        }
    }
}
