/*
 * When the form loads, it compacts a fixed five-day schedule with Simplifica and shows the
 * resulting days, hours and rooms.
 */
using System;
using System.Windows.Forms;

namespace CompactaHorario
{
	public partial class FormCompactaHorario : System.Windows.Forms.Form
	{
		void FormCompactaHorario_Load(object sender, EventArgs e)
		{
			// The same hour and room on days 1 to 5 collapse into one entry: days "12345", hours
			// "07:00-08:00", room "DUI".
			Simplifica horario=new Simplifica( "1 2 3 4 5 ",  "07:00-08:00 07:00-08:00 07:00-08:00 07:00-08:00 07:00-08:00 ",  "DUI DUI DUI DUI DUI " );
			
			MessageBox.Show(horario.DIAS+"\r\n--\r\n"+horario.HORAS+"\r\n--\r\n"+horario.SALONES+"\r\n--\r\n");
		}
	}
	
}
