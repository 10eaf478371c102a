/*
 * Builds the student-administration windows for one user session from five values fixed at
 * construction: connection string, dependency id, group string, user name and coordinated
 * programme. Each public method creates a new form from another library, passes it a subset of
 * those values and shows it modelessly, storing it in a field for that entry point except for the
 * two package windows, which stay local. The group string decides whether the requests window
 * opens at all. The coordinated programme selects the capture-form constructor, and it is trimmed
 * before being passed to the change-of-programme form.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using CapturasDeEscolar;
using FirmasEnConstancias;
using SolicitudesAlumnos;
using ListadosDeAlumnos;
using ConsultasAlumnosViewer;
using ListaAlumnosYsusMateriasPendientes;
using DocumentosAlumnos;
using CalculaPromediosPorCarrera;
using AlumnosPromedioTop10;
using Calcular_Orden_Inscripcion;
using Cambios_Carreras;

namespace Menu_Alumnos01
{
	public class Alumnos01
	{
		/// <summary>
		/// Session values, set only by the constructor; every entry point reads them to build its
		/// window.
		/// </summary>
		private string CADENA_CONEXION = "";
		private string ID_DEPENDENCIA = "";
		private string GRUPO = "";
		private string USUARIO = "";
		/// <summary>
		/// Empty means no coordinated programme: the capture form then uses its connection-only
		/// constructor, and the change-of-programme methods send "XXX".
		/// </summary>
		private string CARRERA_COORD = "";

		/// <summary>
		/// Each field keeps the last window opened by its entry point; a later call overwrites it
		/// with a fresh instance, and this class neither closes nor reuses the earlier one.
		/// </summary>
		private FormCapturaAlumnos FormAlumnos = null;
		private FormFirmas _FormFirmas = null;
		private FormSolicitudesAlumnos _FormSolicitudesAlumnos = null;
		private FormListadosDeAlumnos _FormListadosDeAlumnos = null;
		private FormConsultasAlumnosViewer _FormConsultasAlumnosViewer = null;
		private FormListaAlumnosMateriasPendientes _FormListaAlumnosMateriasPendientes = null;
		private FormDocumentosAlumnos _FormDocumentosAlumnos = null;
		/// <summary>
		/// Shared by both averages entry points, so opening one kind replaces the reference held
		/// for the other.
		/// </summary>
		private FormCalculaPromediosPorCarrera Form_CalculaPromediosPorCarrera = null;
		private FPromedios FormAlumnosPromedioTop10 = null;
		private FGenerar FormCalcular_Orden_Inscripcion = null;
		private FCambioCarreraPlan FormCambios_Carreras = null;

		//	*************************************************

		public Alumnos01( string cadena_conexion, string id_dependencia, string grupo, string usuario, string carrera_coord )
		{
			// No argument is checked. GRUPO and CARRERA_COORD must not be null, because later
			// methods call Contains, Split and Replace on them.
			CADENA_CONEXION = cadena_conexion;
			ID_DEPENDENCIA = id_dependencia;
			GRUPO = grupo;
			USUARIO = usuario;

			CARRERA_COORD = carrera_coord;
		}
		
		//	*************************************************

		private void Boton_Alumnos_Datos()
		{
			// With a coordinated programme, the capture form also receives that value and true;
			// with an empty string it receives only the connection.
			if( CARRERA_COORD == "" )
				FormAlumnos = new FormCapturaAlumnos( CADENA_CONEXION );
			else
				FormAlumnos = new FormCapturaAlumnos( CADENA_CONEXION ,CARRERA_COORD, true );

			FormAlumnos.Show();
		}
		
		//	*************************************************

		private void consultaDatos( ref DataTable consulta, string txt_consulta )
		{
			// Fill appends the query's rows to the caller's table, and the adapter opens and
			// closes its own connection built from the connection string.
			SqlDataAdapter SDA = new SqlDataAdapter( txt_consulta, CADENA_CONEXION );
			SDA.Fill( consulta );
		}

		//	*************************************************

		public void Datos()
		{
			this.Boton_Alumnos_Datos();
		}

		//	*************************************************

		public void AutoridadesQueFirmanLasConstancias()
		{
			this._FormFirmas = new FormFirmas( this.CADENA_CONEXION );
			this._FormFirmas.Show();
		}

		//	*************************************************

		public void SolicitudesDeAlumnos()
		{
			//	*******
			if( GRUPO.Contains( "SupervisoresEscolarVisual" ) || GRUPO.Contains( "DireccionEscolarVisual" ) )
			{
				// Only the first space-separated token of the group goes to the form, e.g.
				// "DireccionEscolarVisual " gives "DireccionEscolarVisual". The Contains checks
				// are case-sensitive.
				this._FormSolicitudesAlumnos = new FormSolicitudesAlumnos( this.CADENA_CONEXION, GRUPO.Split( ' ' )[0], USUARIO );
				this._FormSolicitudesAlumnos.Show();
			}
			else
				//	*******
				if( CARRERA_COORD != "" && ( GRUPO.Contains( "coordinadores-licenciatura" ) || GRUPO.Contains( "CoordinadoresPosgrado" ) ) )
				{
					this._FormSolicitudesAlumnos = new FormSolicitudesAlumnos( this.CADENA_CONEXION, GRUPO.Split( ' ' )[0], USUARIO, CARRERA_COORD );
					this._FormSolicitudesAlumnos.Show();
				}
		}

		//	*************************************************

		public void ListadosDeAlumnos()
		{
			this._FormListadosDeAlumnos = new FormListadosDeAlumnos( this.CADENA_CONEXION );
			this._FormListadosDeAlumnos.Show();
		}

		//	*************************************************

		public void ConsultasAlumnosViewer()
		{
			this._FormConsultasAlumnosViewer = new FormConsultasAlumnosViewer( this.CADENA_CONEXION );
			this._FormConsultasAlumnosViewer.Show();
		}

		//	*************************************************

		public void ListaConMateriasPendientes()
		{
			this._FormListaAlumnosMateriasPendientes = new FormListaAlumnosMateriasPendientes( this.CADENA_CONEXION );
			this._FormListaAlumnosMateriasPendientes.Show();
		}

		//	*************************************************

		public void DocumentosAlumnos()
		{
			this._FormDocumentosAlumnos = new FormDocumentosAlumnos( this.CADENA_CONEXION );
			this._FormDocumentosAlumnos.Show();
		}

		//	*************************************************

		public void CalculaPromedios_Normal()
		{
			this.Form_CalculaPromediosPorCarrera = new FormCalculaPromediosPorCarrera( CADENA_CONEXION, Enumeradores.TipoCalculo.Normal, ID_DEPENDENCIA );
			Form_CalculaPromediosPorCarrera.Show();
		}

		//	*************************************************

		public void CalculaPromedios_Ceneval()
		{
			this.Form_CalculaPromediosPorCarrera = new FormCalculaPromediosPorCarrera( CADENA_CONEXION, Enumeradores.TipoCalculo.Ceneval, ID_DEPENDENCIA );
			Form_CalculaPromediosPorCarrera.Show();
		}

		//	*************************************************

		public void CalculoDeMejoresPromedios()
		{
			this.FormAlumnosPromedioTop10 = new FPromedios( CADENA_CONEXION, ID_DEPENDENCIA );
			this.FormAlumnosPromedioTop10.Show();
		}

		//	*************************************************

		public void Alumnos_OrdenDeInscripcion_CalculoOrdenDeInscripcion()
		{
			this.FormCalcular_Orden_Inscripcion = new FGenerar( CADENA_CONEXION, ID_DEPENDENCIA );
			this.FormCalcular_Orden_Inscripcion.Show();
		}

		//	*************************************************

		public void Alumnos_OrdenDeInscripcion_AsignarPaquetesAlumnos()
		{
            // Kept in a local, not a field, and given the user name as well as the connection.
            Asigna_Grupos_Curso_Basico.FAsignarGrupos fAsignarGrupos = new Asigna_Grupos_Curso_Basico.FAsignarGrupos( CADENA_CONEXION, USUARIO );
			fAsignarGrupos.Show();
		}

		//	*************************************************

		public void Alumnos_OrdenDeInscripcion_GenerarPaquetesAlumnos()
		{
            Asigna_Grupos_Curso_Basico.FGeneraPaquetes fGeneraPaquetes = new Asigna_Grupos_Curso_Basico.FGeneraPaquetes( CADENA_CONEXION );
			fGeneraPaquetes.Show();
		}

		//	*************************************************
		public void CambiosCarrerasYPlanEstudios_Carrera()
		{
            // Keeps the text before the first '~', e.g. "ABC~2" gives "ABC"; a value with no '~'
            // passes through whole.
            string ccarrera_coord = CARRERA_COORD.Split('~')[0];
            if (ccarrera_coord == "") ccarrera_coord = "XXX";
            // Administrators are sent under the supervisors' name, normalised, e.g.
            // "AdministradoresAlumnos " gives "supervisoresescolarvisual".
            string grupo = this.GRUPO.Replace("AdministradoresAlumnos", "SupervisoresEscolarVisual").Trim().ToLower();

            this.FormCambios_Carreras = new FCambioCarreraPlan(CADENA_CONEXION, ID_DEPENDENCIA, Cambios_Carreras.enumeradores.TIPO_CAMBIO.CARRERA, grupo, USUARIO, ccarrera_coord);
            this.FormCambios_Carreras.Show();
		}

		/// <summary>
		/// Same preparation as the programme change, but opens the shared change form for a
		/// study-plan change.
		/// </summary>
		public void CambiosCarrerasYPlanEstudios_PlanDeEstudios()
		{
            string ccarrera_coord = CARRERA_COORD.Split('~')[0];
            if (ccarrera_coord == "") ccarrera_coord = "XXX";
            string grupo = this.GRUPO.Replace("AdministradoresAlumnos", "SupervisoresEscolarVisual").Trim().ToLower();

            this.FormCambios_Carreras = new FCambioCarreraPlan(CADENA_CONEXION, ID_DEPENDENCIA, Cambios_Carreras.enumeradores.TIPO_CAMBIO.PLANESTUDIOS, grupo, USUARIO, ccarrera_coord);
            this.FormCambios_Carreras.Show();
		}
	}
}
