/*
 * Checks that Simplifica merges a class's space-separated day, hour and room lists, aligned by
 * position, into compact blocks exposed as DIAS, HORAS and SALONES.
 */
using CompactaHorario;
using Xunit;

namespace Escolar.Tests
{
    public class CompactaHorarioTests
    {
        [Fact]
        public void Une_horas_seguidas_y_dias_iguales_en_un_bloque()
        {
            // Two back-to-back hours on days 1 and 3 in the same room collapse into days "13" with
            // the single range 07:00-09:00.
            var s = new Simplifica("1 1 3 3", "07:00-08:00 08:00-09:00 07:00-08:00 08:00-09:00", "DUI DUI DUI DUI");
            Assert.Equal("13", s.DIAS);
            Assert.Equal("07:00-09:00", s.HORAS);
            Assert.Equal("DUI", s.SALONES);
        }

        [Fact]
        public void Quita_empalmes_y_da_a_cada_hora_el_primer_salon()
        {
            var s = new Simplifica("2 2 4", "07:00-09:00 08:00-09:00 10:00-11:00", "A1 A1 B2");
            // Blocks are joined with CRLF. Day 2's 08:00-09:00 entry lies inside its 07:00-09:00
            // entry, so only two blocks remain.
            Assert.Equal("2\r\n4", s.DIAS);
            Assert.Equal("07:00-09:00\r\n10:00-11:00", s.HORAS);
            Assert.Equal("A1\r\nA1", s.SALONES);
        }
    }
}
