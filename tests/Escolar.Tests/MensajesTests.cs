/*
 * Checks that FMsg1.Resultado_Msg1 gives 1 after b_continuar and 0 after b_cancelar, using a fresh
 * dialog for each press.
 */
using System.Drawing;
using Mensajes;
using Xunit;

namespace Escolar.Tests
{
    public class MensajesTests
    {
        static FMsg1 Mensaje() => new FMsg1(Color.White, "AVISO", "¿Continuar?", "", "");

        [Fact]
        public void Resultado_Msg1_da_1_al_continuar_y_0_al_cancelar()
        {
            var m = Mensaje();
            Assert.Equal(1, Dialogos.Pulsar(m, "b_continuar", m.Resultado_Msg1));
            m = Mensaje();
            Assert.Equal(0, Dialogos.Pulsar(m, "b_cancelar", m.Resultado_Msg1));
        }
    }
}
