/*
 * Tests the comparison of two schedules directly, with no database (the connection string is
 * empty). It covers overlapping hours on a shared day, touching hours, disjoint days and the state
 * flag that turns the check off.
 */
using Verifica_Empalmes;
using Xunit;

namespace Escolar.Tests
{
    public class VerificaEmpalmesTests
    {
        /// <summary>
        /// Each schedule is start hour, end hour and a string of day digits, and edo is the state
        /// of the first schedule, 1 unless a case overrides it. Neither schedule is in the
        /// database, so the empty strings and false flags are the same in every call.
        /// </summary>
        static bool Empalma(string hi1, string hf1, string dias1, string hi2, string hf2, string dias2, short edo = 1) =>
            new CVerificaEmpalmes("").Compara_HInscribir_HInscritos_2(hi1, hf1, dias1, "", "", false, edo, hi2, hf2, dias2, "", "", false);

        [Fact]
        public void Compara_horarios_el_mismo_dia()
        {
            // Days "135" and "3" share Wednesday, and 7-9 against 8-10 shares the hour 8-9.
            Assert.True(Empalma("7", "9", "135", "8", "10", "3"));    // parte de una hora
            Assert.True(Empalma("7", "11", "1", "8", "9", "1"));      // en medio
            Assert.True(Empalma("7", "9", "1", "7", "9", "1"));       // igual
            // An end equal to the other's start is not an overlap: 7-9 and 9-11 give false.
            Assert.False(Empalma("7", "9", "1", "9", "11", "1"));     // solo se tocan
            Assert.False(Empalma("7", "9", "135", "7", "9", "24"));   // otros días
            // With state 0, even identical schedules are reported as not overlapping.
            Assert.False(Empalma("7", "9", "1", "7", "9", "1", 0));   // estado 0: no se revisa
        }
    }
}
