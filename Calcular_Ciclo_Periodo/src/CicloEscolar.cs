namespace Calcular_Ciclo_Periodo
{
    /// <summary>
    /// One period of a school cycle: Ciclo "2023-2024" (9 characters), Periodo "S1", "S2", "VE",
    /// "IV" or "AN", and DetalleMeses, the months it covers as shown to the user.
    /// </summary>
    public class CicloEscolar
    {
        public string Ciclo { get; set; } = "";
        public string Periodo { get; set; } = "";
        public string DetalleMeses { get; set; } = "";
    }

    /// <summary>
    /// The current period and the one before it, as GetCicloEscolarActualYAnterior finds them.
    /// </summary>
    public class CiclosEscolaresResult
    {
        public CicloEscolar CicloEscolarActual { get; set; }
        public CicloEscolar CicloEscolarAnterior { get; set; }
    }
}
