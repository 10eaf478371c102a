/*
 * Checks that each event multicaster forwards a reader callback to the control it wraps. Calling a
 * multicaster method raises the control's event of the same name, with the control as sender and
 * the callback's arguments in the event args. The first test sends seven callbacks to four
 * controls and compares the handlers' log in order. The second test checks that an array the Done
 * handler assigns to pInfo comes back through the callback's ref argument.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using AxDPSDKOPSLib;
using DPSDKOPSLib;
using Xunit;

namespace Escolar.Tests
{
    // 018: the fingerprint controls' events, raised as the reader raises them, through each wrapper's event
    // multicaster (the sink the reader calls; stand-in stubs/DPSDKOPSLib).
    public class AxDPSDKOPSLibTests
    {
        [Fact]
        public void Los_eventos_del_lector_llegan_a_los_manejadores_de_cada_control()
        {
            var muestra = new AxFPGetSampleX();
            var plantilla = new AxFPGetTemplateX();
            var registro = new AxFPRegisterTemplateX();
            var verifica = new AxFPVerifyTemplateX();
            var eventos = new List<string>();
            muestra.DevConnected += (s, e) => eventos.Add("conectado " + (s == muestra));
            // pSample carries whatever the callback passed; here it is the three-byte array, so
            // the log reads "muestra 3".
            muestra.Done += (s, e) => eventos.Add("muestra " + ((byte[])e.pSample).Length);
            plantilla.Error += (s, e) => eventos.Add("error " + e.errcode);
            plantilla.Done += (s, e) => eventos.Add("plantilla " + e.pTemplate);
            registro.Done += (s, e) => eventos.Add("registro " + e.pTemplate + " " + (s == registro));
            registro.DevDisconnected += (s, e) => eventos.Add("desconectado");
            verifica.Error += (s, e) => eventos.Add("verifica " + e.errcode);

            // Each call builds a fresh multicaster over the same control, so the handlers
            // registered above receive it.
            new AxFPGetSampleXEventMulticaster(muestra).DevConnected();
            new AxFPGetSampleXEventMulticaster(muestra).Done(new byte[] { 1, 2, 3 });
            new AxFPGetTemplateXEventMulticaster(plantilla).Error(AIErrors.Er_BadQuality);
            new AxFPGetTemplateXEventMulticaster(plantilla).Done("T1");
            new AxFPRegisterTemplateXEventMulticaster(registro).Done("R1");
            new AxFPRegisterTemplateXEventMulticaster(registro).DevDisconnected();
            new AxFPVerifyTemplateXEventMulticaster(verifica).Error(AIErrors.Er_NoDevice);

            Assert.Equal(new[] { "conectado True", "muestra 3", "error Er_BadQuality", "plantilla T1", "registro R1 True", "desconectado", "verifica Er_NoDevice" }, eventos);
        }

        [Fact]
        public void Verificacion_devuelve_al_lector_el_arreglo_que_cambia_el_manejador()
        {
            var verifica = new AxFPVerifyTemplateX();
            bool? ok = null;
            verifica.Done += (s, e) => { ok = e.verifyOk; e.pInfo = new[] { "aceptada" }; };
            // info starts as an empty int array. After the call it must hold the string array the
            // handler set, which shows that the ref argument is written back.
            Array info = new int[0];

            new AxFPVerifyTemplateXEventMulticaster(verifica).Done(true, ref info, AISecureModeMask.SecureMode_None);

            Assert.True(ok);
            Assert.Equal(new[] { "aceptada" }, info);
        }
    }
}
