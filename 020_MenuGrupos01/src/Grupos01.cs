/*
 * Holds the connection string, dependency id, group and user given to its constructor, and opens
 * one screen per public method. Each method builds a new form from another namespace, passes it
 * some of those values, and shows it without blocking. Most methods first rewrite the group string
 * by replacing one text token before passing it on. Each field keeps only the most recent form of
 * its kind. An earlier form stays open after its field is overwritten.
 */
using System;
using System.Linq;

using System.Windows.Forms;

namespace Menu_Grupos01{
    public class Grupos01{
        String CADENA_CONEXION = "";
        String ID_DEPENDENCIA = "";
        String GRUPO = "";
        String USUARIO = "";

        CapturasEscolar_Grupos.FormRejillaGrupos FormGrupos = null;
        CapturasEscolar_Grupos.FormRejillaGrupos FormGruposMapaDeAulasHorario = null;

        MapaDePaquetes.FormImprimePaquetes FormImprimePaquetes = null;

        ListadoGposInsc_NoInsc.FormListadoGposInsc_NoInsc FormListadoGposInsc_NoInscREVISAR = null;
        ListadoGposInsc_NoInsc.FormListadoGposInsc_NoInsc FormListadoGposInsc_NoInscIMPRIMIR = null;

        BuscaGrupos.FormBuscaGrupos _FormBuscaGrupos = null;

        ExamenesAlumnos.FormExamenesAlumnos _FormRevisaExamenesAlumnos = null;
        CargaPagos_ExamenesAlumnos.FormCargaPagos _FormCargaPagos = null;

        AutorizacionDeExamenes_SIAA.FormSolicitaExamenesPagadosAutomaticamente _FormSolicitaExamenesPagadosAutomaticamente = null;

        /// <summary>
        /// Only stores the four values. No form is created until one of the public methods is
        /// called.
        /// </summary>
        public Grupos01(String cadena_conexion,String id_dependencia,String grupo,String usuario) {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
        }

        public void Capturas() {
            // Replace changes every occurrence of the token, so "X-AdministradoresDocentes"
            // becomes "X-SupervisoresEscolarVisual". A group without the token passes through
            // unchanged, and a null GRUPO throws here.
            String GRUPO_MOD = GRUPO.Replace("AdministradoresDocentes","SupervisoresEscolarVisual");

            FormGrupos = new CapturasEscolar_Grupos.FormRejillaGrupos(CADENA_CONEXION, GRUPO_MOD, "");
            FormGrupos.Show();
         }

        public void MapaDeAulas_PorEdificio() {
            String GRUPO_MOD = GRUPO.Replace("AdministradoresDocentes","SupervisoresEscolarVisual");

            // Shares its field with MapaDeAulas_Horario and differs from it only in the third
            // argument, "MAPA SALONES" here.
            FormGruposMapaDeAulasHorario = new CapturasEscolar_Grupos.FormRejillaGrupos(CADENA_CONEXION,GRUPO_MOD,"MAPA SALONES");
            FormGruposMapaDeAulasHorario.Show();
        }

        public void MapaDeAulas_Horario() {
            String GRUPO_MOD = GRUPO.Replace("AdministradoresDocentes","SupervisoresEscolarVisual");

            // Same form type and field as the previous method, but with "HORARIO SALON" as the
            // third argument.
            FormGruposMapaDeAulasHorario = new CapturasEscolar_Grupos.FormRejillaGrupos(CADENA_CONEXION,GRUPO_MOD,"HORARIO SALON");
            FormGruposMapaDeAulasHorario.Show();
        }

        public void ImpresionDeHorarioDePaquetes() {
            FormImprimePaquetes = new MapaDePaquetes.FormImprimePaquetes(CADENA_CONEXION);
            FormImprimePaquetes.Show();
        }

        public void GruposPorPeriodoEscolar_ConsultarEnPantalla() {
            String GRUPO_MOD = GRUPO.Replace("AdministradoresDocentes","SupervisoresEscolarVisual");

            // The second argument "GRID" is the only difference from the printing method below,
            // which passes "IMPRESO".
            FormListadoGposInsc_NoInscREVISAR = new ListadoGposInsc_NoInsc.FormListadoGposInsc_NoInsc(CADENA_CONEXION,"GRID",GRUPO_MOD);
            FormListadoGposInsc_NoInscREVISAR.Show();
        }

        public void GruposPorPeriodoEscolar_ImprimirReporteDeGrupos() {
            String GRUPO_MOD = GRUPO.Replace("AdministradoresDocentes","SupervisoresEscolarVisual");

            FormListadoGposInsc_NoInscIMPRIMIR = new ListadoGposInsc_NoInsc.FormListadoGposInsc_NoInsc(CADENA_CONEXION,"IMPRESO",GRUPO_MOD);
            FormListadoGposInsc_NoInscIMPRIMIR.Show();
            }

        public void ListasDeAsistenciasCalificacionesYActasFinales(String Grupos_ListasDeAsistencia) {
        // This method replaces a different token, "AdministradoresAlumnos", so a group containing
        // "AdministradoresDocentes" reaches the form unchanged.
        String GRUPO_MOD = GRUPO.Replace("AdministradoresAlumnos","SupervisoresEscolarVisual");

        // Both tests must hold: the rewritten group contains one of the three substrings and the
        // label equals the exact text. For example, a group containing "AreaAcademica" sent with
        // "Listas de Asistencias, Calificaciones y Actas Finales" still takes the else branch.
        // Contains and == are both case-sensitive.
        if((GRUPO_MOD.Contains("AreaAcademica") || 
            GRUPO_MOD.Contains("InvestigacionEducativa") ||
            GRUPO_MOD.Contains("computo-maestros")) &&
            Grupos_ListasDeAsistencia == "Revisar Horarios de Materias") {
            // Only the connection string is passed; the group and user are not given to this form.
            _FormBuscaGrupos = new BuscaGrupos.FormBuscaGrupos(CADENA_CONEXION);
            _FormBuscaGrupos.Show();
        } else {
            _FormBuscaGrupos = new BuscaGrupos.FormBuscaGrupos(CADENA_CONEXION,GRUPO_MOD,USUARIO);
            _FormBuscaGrupos.Show();
        }
    }

        public void ListasEtRegPas_Examenes() {
            // Uses the same "AdministradoresAlumnos" replacement as the method above.
            String GRUPO_MOD = GRUPO.Replace("AdministradoresAlumnos","SupervisoresEscolarVisual");

            //SOLO Examenes de Titulo, Regularizaciones y Pasantias
            _FormRevisaExamenesAlumnos = new ExamenesAlumnos.FormExamenesAlumnos(CADENA_CONEXION,GRUPO_MOD,USUARIO);
            _FormRevisaExamenesAlumnos.Show();

        }

        /// <summary>
        /// Receives only the connection string, with no group or user.
        /// </summary>
        public void ListasEtRegPas_CargaArchivoDePagos() {
            _FormCargaPagos = new CargaPagos_ExamenesAlumnos.FormCargaPagos(CADENA_CONEXION);
            _FormCargaPagos.Show();
        }

        /// <summary>
        /// Like the payment-file loader, this form is given only the connection string.
        /// </summary>
        public void ListasEtRegPas_SolicitarExamenesAutomaticamente() {
            _FormSolicitaExamenesPagadosAutomaticamente = new AutorizacionDeExamenes_SIAA.FormSolicitaExamenesPagadosAutomaticamente(CADENA_CONEXION);
            _FormSolicitaExamenesPagadosAutomaticamente.Show();
        }
    }
}
