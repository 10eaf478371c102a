/*
 * Immutable record of a level's subject count, its level number and whether it is complete.
 */
using System.Diagnostics;
using System.Data.SqlClient;
namespace Generar_Nivel_Actual
{
    class MateriasxNivel
    {
        /// <summary>
        /// The properties have only getters, so only the constructor below sets these fields, once
        /// per instance.
        /// </summary>
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _NumeroMaterias;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private short _Nivel;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)] private bool _Completado;
        internal short NumeroMaterias
        {
            get { return _NumeroMaterias; }
        }
        internal short Nivel
        {
            get { return _Nivel; }
        }
        internal bool Completado
        {
            get { return _Completado; }
        }

        public MateriasxNivel(short numeroMaterias, short nivel, bool completado)
        {
            _NumeroMaterias = numeroMaterias;
            _Nivel = nivel;
            _Completado = completado;
        }
    }
}
