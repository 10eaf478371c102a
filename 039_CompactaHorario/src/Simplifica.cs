using System;
using System.Collections;

namespace CompactaHorario
{
	/// <summary>
	/// Esta clase se encarga de compactar un horario.
	/// </summary>
	public class Simplifica
	{
		//Estas variables guardan el valor de los dias,horas y salones en un solo string
		public string DIAS="";
		public string HORAS="";
		public string SALONES="";
		
		/// <summary>
		/// Removes overlapping hours first, then joins them into blocks; the results are stored in
		/// DIAS, HORAS and SALONES.
		/// </summary>
		public Simplifica(string dias,string horas,string salones)
		{	depuraEmpalmes(ref dias,ref horas,ref salones);
			armaHorarioEnPartes(ref dias,ref horas,ref salones);
			DIAS=dias;
			HORAS=horas;
			SALONES=salones;
		}
		
		/// <summary>
		/// Same as the other constructor, but overlap removal runs only when depura_empalmes is
		/// true.
		/// </summary>
		public Simplifica(string dias,string horas,string salones, bool depura_empalmes)
		{	
			if(depura_empalmes)
				depuraEmpalmes(ref dias,ref horas,ref salones);
				
			armaHorarioEnPartes(ref dias,ref horas,ref salones);

			DIAS=dias;
			HORAS=horas;
			SALONES=salones;
		}
		
		private string[] separaTokens(string valor)
		{
			if(valor==null)
				return new string[0];
			return valor.Split(new char[] {' '},StringSplitOptions.RemoveEmptyEntries);
		}
		
		/// <summary>
		/// Minutes are dropped by the int cast, so "07:30-09:00" gives 7 to 9. Returns false unless
		/// the end hour is after the start hour.
		/// </summary>
		private bool tryObtenHoras(string valor,ref int hora_inicio,ref int hora_final)
		{
			if(string.IsNullOrEmpty(valor))
				return false;
			
			string []toks=valor.Replace(':','.').Split(new char[] {'-'});
			if(toks.Length<2)
				return false;
			
			decimal hora_i=0;
			decimal hora_f=0;
			
			if(!decimal.TryParse(toks[0].Trim(),out hora_i))
				return false;
			if(!decimal.TryParse(toks[1].Trim(),out hora_f))
				return false;
			
			hora_inicio=(int)hora_i;
			hora_final=(int)hora_f;
			
			return hora_final>hora_inicio;
		}

//--------- Comienza la depuracion de empalmes		
		private void depuraEmpalmes(ref string pdias,ref string phoras,ref string psalones)
		{
			string []dias=separaTokens(pdias);
			string []horas=separaTokens(phoras.Replace(':','.'));
			string []salones=separaTokens(psalones);
			
			// Every key is wrapped in '⌂' on both sides, so the Contains check matches whole keys
			// only and repeated day/hour/room entries are added once.
			string horario="⌂";
			int i,len=Math.Min( dias.Length , Math.Min(horas.Length,salones.Length) );
			for(i=0;i<len;i++)
			{	string dia=dias[i].Trim();

				if(string.IsNullOrEmpty(dia))
					continue;

				int hora_inicio=0;
				int hora_final=0;
					
				if(!tryObtenHoras(horas[i],ref hora_inicio,ref hora_final))
					continue;
				
				string salon=salones[i].Trim();
				
				int j,k;
					
				for(j=0;j<dia.Length;j++)
					for(k=hora_inicio;k<hora_final;k++)
					{	int dia_num=0;
						if(!int.TryParse(dia[j].ToString(),out dia_num) || dia_num<1 || dia_num>6)
							continue;
							
						// Each day has 15 one-hour slots starting at hour 6. For day 2, hour 7 the
						// key is 15+1=16; it is decoded back to day 16/15+1=2 and hour 16%15+6=7.
						string crea_clave=((dia_num-1)*15 + (k-6)).ToString()+"~"+salon;
						if(!horario.Contains("⌂"+crea_clave+"⌂"))
							horario+=crea_clave+"⌂";
					}
			}
			
			// The inputs are rebuilt as one entry per one-hour slot, for example "2", "7.00-8.00",
			// "DUI".
			pdias=phoras=psalones="";
			
			horario=horario.Trim(new char[] {'⌂'} );
			string[] claves=horario.Split(new char[] {'⌂'} );
			
			for(i=0;i<claves.Length;i++)
			{
				if(string.IsNullOrEmpty(claves[i].Trim()))
					continue;
					
				string []clave = claves[i].Split(new char[] {'~'});
				if( clave.Length < 2 )
					continue; //lo han modificado manualmente

				int clave_entera =Convert.ToInt32( clave[0] );
				
				int dia = (clave_entera/15)+1;
				int hora=(clave_entera%15)+6;
				
				pdias+=(dia).ToString()+" ";
				phoras+=hora.ToString()+".00-"+(hora+1).ToString()+".00 ";
				psalones+=clave[1]+" ";
			}
			
			pdias=pdias.Trim();
			phoras=phoras.Trim();
			psalones=psalones.Trim();
		}
//------------ Termina la depuracion de empalmes
		
//------------ Comienza la simplificación del horario		
		private void armaHorarioEnPartes(ref string dias, ref string horario, ref string salon)
		{
			string[] ldias = separaTokens(dias.TrimEnd());
			string[] Lhorario = separaTokens(horario.TrimEnd());
			string[] Lsalon = separaTokens(salon.TrimEnd());
			
			//hay veces en que es mas advantajoso insertar un salon 
			for (int s = 0; s < Lsalon.Length; s++)
				Lsalon[s] = Lsalon[0];
			
			ArrayList horasPorDia; //Container de Horas separadas por dia
			ArrayList bloquesPorDia; //Container de Bloques de horas por dia
			creaListasHorario(out horasPorDia, out bloquesPorDia);
			
			int len=Math.Min(ldias.Length,Math.Min(Lhorario.Length,Lsalon.Length));
			int i;
			for( i=0;i<len;i++)
			{
				if( string.IsNullOrEmpty(ldias[i].Trim()) )
					continue;

				int hora_inicio=0;
				int hora_final=0;
				
				if( ! tryObtenHoras(Lhorario[i],ref hora_inicio,ref hora_final) )
					continue;
				
				
				armaHorario(ref horasPorDia,ldias[i],hora_inicio,hora_final,Lsalon[i]);
			}
			armaHorarioGpos(horasPorDia, ref bloquesPorDia); //Aqui se simplifica el horario
			armaDescripcionEnPartes(bloquesPorDia,out dias, out horario,out salon);
		}
		
		/// <summary>
		/// Aqui se simplifica el horario todavía más
		/// </summary>
		private void armaHorarioGpos(ArrayList ldias, ref ArrayList ldiasGpos)
		{
			ArrayList horaGpo=new ArrayList();
			for(int j=0;j<6;j++)
			{
				ArrayList dia=(ArrayList)ldias[j];
				if(dia.Count>0)
				{
					// Entries are "HH~room" with zero-padded hours, so the string sort orders them
					// by hour, and a run of consecutive hours in the same room becomes one block
					// "start~end~room".
					dia.Sort();
					string pinicio="";
					string psalon="";
					int phora=0;
					for(int i=0;i<dia.Count;i++)
					{
						string[] partes=dia[i].ToString().Split('~');
						if(pinicio=="")
						{	pinicio=partes[0];
							psalon=partes[1];
							phora=System.Convert.ToInt32(partes[0]);
						}
						else
						{
							if(psalon==partes[1] && phora+1==System.Convert.ToInt32(partes[0]))
							{
								phora=System.Convert.ToInt32(partes[0]);
							}
							else
							{
								horaGpo=(ArrayList)ldiasGpos[j];
								// This closes the current block when the room changes or an hour
								// is skipped.
								horaGpo.Add(pinicio+"~"+(phora+1).ToString().PadLeft(2,'0')+"~"+psalon);
								ldiasGpos[j]=horaGpo;
								pinicio=partes[0];
								psalon=partes[1];
								phora=System.Convert.ToInt32(partes[0]);
							}
						}
					}
					// The last block of the day is only added here, after the loop.
					horaGpo=(ArrayList)ldiasGpos[j];
					horaGpo.Add(pinicio+"~"+(phora+1).ToString().PadLeft(2,'0')+"~"+psalon);
					ldiasGpos[j]=horaGpo;
				}
			}
		}
		
		/// <summary>
		/// Aqui se insertan los datos en el Arreglo de dias
		/// </summary>
		private void armaHorario(ref ArrayList ldias , string dias, int inicio, int termino, string salon)
		{	
			dias=dias.Trim();
			int i;
			for(i=0; i<dias.Length; i++) //Cicla los dias
			{	int pdia=0;
				
				if(!int.TryParse(dias[i].ToString(),out pdia) ) //no es entero
					continue;

				// Digits 1 to 6 map to lists 0 to 5; any other character or digit is ignored.
				pdia--; //los indices empiezan en cero, los dias del horario empiezan en uno
				if( pdia>=0 && pdia<ldias.Count )
				{
					int j;
					for(j=inicio;j<termino;j++)
					{
						ArrayList hora=(ArrayList)ldias[pdia];
						hora.Add(j.ToString().PadLeft(2,'0')+"~"+salon);
						ldias[pdia]=hora;
					}
				}
			}
		}
		
		/// <summary>
		/// Funcion que crea el arreglo de arreglos con el que se va a trabajar
		/// </summary>
		private void creaListasHorario(out ArrayList ldias,out ArrayList ldiasGpos)
		{	
			ldias = new ArrayList();
			ldiasGpos = new ArrayList();
			
			for(int i=0;i<6;i++)
			{	//Crea un subarreglo para cada uno de los dias y lo añade a ldias y ldiasGpos
				ArrayList columna = new ArrayList();
				ldias.Add(columna);

				ArrayList columnaGposHor = new ArrayList();
				ldiasGpos.Add(columnaGposHor);
			}
		}
		
		private void armaDescripcionEnPartes(ArrayList ldiasGpos, out string Dias, out string Horario, out string Salon)
		{
			Dias="";
			Horario="";
			Salon="";
			for(int i=0; i<6; i++)
			{
				ArrayList dia=(ArrayList)ldiasGpos[i];
				for(int j=0;j<dia.Count;j++)
				{
					// Blocks set to "" were already merged into an earlier day with the same
					// block.
					if(dia[j].ToString()!="")
					{
							string pdia=i.ToString();
							for(int k=i+1; k<6; k++)
							{
								ArrayList diak=(ArrayList)ldiasGpos[k];
								for(int m=0;m<diak.Count;m++)
									if(dia[j].ToString()==diak[m].ToString())
									{
										pdia+=k.ToString();
										// Clearing the match stops a later day from listing this
										// block again.
										diak[m]="";
										ldiasGpos[k]=diak;
									}
							}
							string[] pdatos=dia[j].ToString().Split('~');
							// The replacements go from high digits to low, so a digit is never
							// shifted twice. For example, indices "024" become days "135".
							Dias+=pdia.Replace("5","6").Replace("4","5").Replace("3","4").Replace("2","3").Replace("1","2").Replace("0","1")+"\r\n";
							Horario+=pdatos[0]+":00-"+pdatos[1]+":00\r\n";
							Salon+=pdatos[2]+"\r\n";
					}
				}
			}
			Dias=Dias.Trim('\r','\n');
			Horario=Horario.Trim('\r','\n');
			Salon=Salon.Trim('\r','\n');				
		}
		//----------- Termina la simplificación del horario		
	}
}
