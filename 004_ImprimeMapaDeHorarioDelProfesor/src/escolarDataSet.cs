using System;
using System.Collections;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace ImprimeMapaDeHorarioDelProfesor
{
	/// <summary>
	///Represents a strongly typed in-memory cache of data.
	///</summary>
	public partial class escolarDataSet : DataSet
	{

		///<summary>
		///                Represents the strongly named DataTable class.
		///            </summary>
		[XmlSchemaProvider("GetTypedTableSchema"), Serializable, GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
		public class HorarioDeMateriasDataTable : DataTable, IEnumerable
		{

			private DataColumn columnhora_inicio;

			private DataColumn columnhora_final;

			private DataColumn columndias;

			private DataColumn columnclave_habitat;

			private DataColumn columnclave_materia;

			private DataColumn columnnombre_materia;

			private DataColumn columnclave_profesor;

			private DataColumn columnapellido_paterno_profesor;

			private DataColumn columnapellido_materno_profesor;

			private DataColumn columnnombre_profesor;

			private DataColumn columnclave_salon;

			private DataColumn columnnombre_salon;

			private DataColumn columnclave_grupo;

			private DataColumn columnmateria_actividad;

			private DataColumn columnhoras_periodo1;

			private DataColumn columnhoras_periodo2;

			private DataColumn columnclave_materia_estatus;

			private escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowChangingEvent;

			private escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowChangedEvent;

			private escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowDeletingEvent;

			private escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowDeletedEvent;

			[DebuggerNonUserCode]
			public HorarioDeMateriasDataTable()
			{
				// BeginInit and EndInit bracket InitClass so the columns and their constraints are
				// set up as one batch.
				base.TableName = "HorarioDeMaterias";
				this.BeginInit();
				this.InitClass();
				this.EndInit();
			}

			[DebuggerNonUserCode]
			internal HorarioDeMateriasDataTable(DataTable table)
			{
				// Copies settings from the source table, taking case sensitivity, locale and
				// namespace only where they differ from the source dataset's own values.
				base.TableName = table.TableName;
				// table.DataSet is read without a check, so the source table must belong to a
				// DataSet or this constructor throws.
				if (table.CaseSensitive != table.DataSet.CaseSensitive)
				{
					base.CaseSensitive = table.CaseSensitive;
				}
				if (table.Locale.ToString() != table.DataSet.Locale.ToString())
				{
					base.Locale = table.Locale;
				}
				if (table.Namespace != table.DataSet.Namespace)
				{
					base.Namespace = table.Namespace;
				}
				base.Prefix = table.Prefix;
				base.MinimumCapacity = table.MinimumCapacity;
			}

			[DebuggerNonUserCode]
			protected HorarioDeMateriasDataTable(SerializationInfo info, StreamingContext context) : base(info, context)
			{
				// The base constructor restores the columns from serialized data, so only the
				// cached column fields need rebinding here.
				this.InitVars();
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.hora_inicio"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn hora_inicioColumn
			{
				get
				{
					return this.columnhora_inicio;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.hora_final"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn hora_finalColumn
			{
				get
				{
					return this.columnhora_final;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.dias"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn diasColumn
			{
				get
				{
					return this.columndias;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.clave_habitat"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_habitatColumn
			{
				get
				{
					return this.columnclave_habitat;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.clave_materia"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_materiaColumn
			{
				get
				{
					return this.columnclave_materia;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.nombre_materia"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn nombre_materiaColumn
			{
				get
				{
					return this.columnnombre_materia;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.clave_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_profesorColumn
			{
				get
				{
					return this.columnclave_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.apellido_paterno_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn apellido_paterno_profesorColumn
			{
				get
				{
					return this.columnapellido_paterno_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.apellido_materno_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn apellido_materno_profesorColumn
			{
				get
				{
					return this.columnapellido_materno_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.nombre_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn nombre_profesorColumn
			{
				get
				{
					return this.columnnombre_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.clave_salon"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_salonColumn
			{
				get
				{
					return this.columnclave_salon;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.nombre_salon"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn nombre_salonColumn
			{
				get
				{
					return this.columnnombre_salon;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.clave_grupo"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_grupoColumn
			{
				get
				{
					return this.columnclave_grupo;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.materia_actividad"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn materia_actividadColumn
			{
				get
				{
					return this.columnmateria_actividad;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.horas_periodo1"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn horas_periodo1Column
			{
				get
				{
					return this.columnhoras_periodo1;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.horas_periodo2"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn horas_periodo2Column
			{
				get
				{
					return this.columnhoras_periodo2;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMaterias.clave_materia_estatus"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_materia_estatusColumn
			{
				get
				{
					return this.columnclave_materia_estatus;
				}
			}

			/// <summary> 
			///                Gets the typed table's number of rows.
			///            </summary>
			[Browsable(false), DebuggerNonUserCode]
			public int Count
			{
				get
				{
					return Rows.Count;
				}
			}

			/// <summary> 
			///Gets the strongly typed <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> row at a specified index.
			///</summary>
			[DebuggerNonUserCode]
			public escolarDataSet.HorarioDeMateriasRow this[int index]
			{
				get
				{
					// The cast holds because NewRowFromBuilder creates only HorarioDeMateriasRow
					// instances for this table.
					return (escolarDataSet.HorarioDeMateriasRow)Rows[index];
				}
			}

			/// <summary> 
			///Occurs before a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> is changed.
			///</summary>
			public event escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowChanging
			{
				// Add and remove are synchronized on the table instance so concurrent
				// subscriptions do not lose handlers.
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeMateriasRowChangingEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Combine(this.HorarioDeMateriasRowChangingEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeMateriasRowChangingEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Remove(this.HorarioDeMateriasRowChangingEvent, value);
				}
			}

			/// <summary> 
			///Occurs after a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> has been changed successfully.
			///</summary>
			public event escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowChanged
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeMateriasRowChangedEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Combine(this.HorarioDeMateriasRowChangedEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeMateriasRowChangedEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Remove(this.HorarioDeMateriasRowChangedEvent, value);
				}
			}

			/// <summary> 
			///Occurs before a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> is deleted.
			///</summary>
			public event escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowDeleting
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeMateriasRowDeletingEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Combine(this.HorarioDeMateriasRowDeletingEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeMateriasRowDeletingEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Remove(this.HorarioDeMateriasRowDeletingEvent, value);
				}
			}

			/// <summary> 
			///Occurs after a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> has been deleted.
			///</summary>
			public event escolarDataSet.HorarioDeMateriasRowChangeEventHandler HorarioDeMateriasRowDeleted
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeMateriasRowDeletedEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Combine(this.HorarioDeMateriasRowDeletedEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeMateriasRowDeletedEvent = (escolarDataSet.HorarioDeMateriasRowChangeEventHandler)Delegate.Remove(this.HorarioDeMateriasRowDeletedEvent, value);
				}
			}

			/// <summary> 
			///Adds a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> row to the current instance.
			///</summary>
			[DebuggerNonUserCode]
			public void AddHorarioDeMateriasRow(escolarDataSet.HorarioDeMateriasRow row)
			{
				Rows.Add(row);
			}

			/// <summary> 
			///Adds a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> row to the current instance.
			///</summary>
			[DebuggerNonUserCode]
			public escolarDataSet.HorarioDeMateriasRow AddHorarioDeMateriasRow(decimal hora_inicio, decimal hora_final, string dias, string clave_habitat, decimal clave_materia, string nombre_materia, decimal clave_profesor, string apellido_paterno_profesor, string apellido_materno_profesor, string nombre_profesor, string clave_salon, string nombre_salon, string clave_grupo, string materia_actividad, decimal horas_periodo1, decimal horas_periodo2, decimal clave_materia_estatus)
			{
				// Values are assigned through ItemArray, so their order must match the column
				// order set up in InitClass; reordering either one shifts values into the wrong
				// columns.
				escolarDataSet.HorarioDeMateriasRow modelo = (escolarDataSet.HorarioDeMateriasRow)NewRow();
				modelo.ItemArray = new object[]
				{
					hora_inicio,
					hora_final,
					dias,
					clave_habitat,
					clave_materia,
					nombre_materia,
					clave_profesor,
					apellido_paterno_profesor,
					apellido_materno_profesor,
					nombre_profesor,
					clave_salon,
					nombre_salon,
					clave_grupo,
					materia_actividad,
					horas_periodo1,
					horas_periodo2,
					clave_materia_estatus
				};
				// Adding the row enforces the column rules set in InitClass, so a null in a
				// non-nullable column or a string past its MaxLength makes this call throw.
				Rows.Add(modelo);
				return modelo;
			}

			/// <summary>
			///Gets the typed table's rows enumerator.
			///</summary>
			[DebuggerNonUserCode]
			public virtual IEnumerator GetEnumerator()
			{
				return Rows.GetEnumerator();
			}

			[DebuggerNonUserCode]
			public override DataTable Clone()
			{
				// base.Clone copies the schema into a new instance made by CreateInstance, whose
				// column fields do not yet point at the cloned columns; InitVars rebinds them.
				escolarDataSet.HorarioDeMateriasDataTable horarioDeMateriasDataTable = (escolarDataSet.HorarioDeMateriasDataTable)base.Clone();
				horarioDeMateriasDataTable.InitVars();
				return horarioDeMateriasDataTable;
			}

			[DebuggerNonUserCode]
			protected override DataTable CreateInstance()
			{
				// Lets the DataTable base class build copies of this table as this typed class
				// instead of a plain DataTable.
				return new escolarDataSet.HorarioDeMateriasDataTable();
			}

			[DebuggerNonUserCode]
			internal void InitVars()
			{
				// Rebinds the cached column fields by name after the table was built another way,
				// such as by Clone or deserialization; a renamed column leaves its field null.
				this.columnhora_inicio = base.Columns["hora_inicio"];
				this.columnhora_final = base.Columns["hora_final"];
				this.columndias = base.Columns["dias"];
				this.columnclave_habitat = base.Columns["clave_habitat"];
				this.columnclave_materia = base.Columns["clave_materia"];
				this.columnnombre_materia = base.Columns["nombre_materia"];
				this.columnclave_profesor = base.Columns["clave_profesor"];
				this.columnapellido_paterno_profesor = base.Columns["apellido_paterno_profesor"];
				this.columnapellido_materno_profesor = base.Columns["apellido_materno_profesor"];
				this.columnnombre_profesor = base.Columns["nombre_profesor"];
				this.columnclave_salon = base.Columns["clave_salon"];
				this.columnnombre_salon = base.Columns["nombre_salon"];
				this.columnclave_grupo = base.Columns["clave_grupo"];
				this.columnmateria_actividad = base.Columns["materia_actividad"];
				this.columnhoras_periodo1 = base.Columns["horas_periodo1"];
				this.columnhoras_periodo2 = base.Columns["horas_periodo2"];
				this.columnclave_materia_estatus = base.Columns["clave_materia_estatus"];
			}

			[DebuggerNonUserCode]
			private void InitClass()
			{
				// Column order here defines the ItemArray order used by AddHorarioDeMateriasRow;
				// each column is created and added before its constraints are set further down.
				this.columnhora_inicio = new DataColumn("hora_inicio", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnhora_inicio);
				this.columnhora_final = new DataColumn("hora_final", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnhora_final);
				this.columndias = new DataColumn("dias", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columndias);
				this.columnclave_habitat = new DataColumn("clave_habitat", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnclave_habitat);
				this.columnclave_materia = new DataColumn("clave_materia", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnclave_materia);
				this.columnnombre_materia = new DataColumn("nombre_materia", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnnombre_materia);
				this.columnclave_profesor = new DataColumn("clave_profesor", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnclave_profesor);
				this.columnapellido_paterno_profesor = new DataColumn("apellido_paterno_profesor", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnapellido_paterno_profesor);
				this.columnapellido_materno_profesor = new DataColumn("apellido_materno_profesor", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnapellido_materno_profesor);
				this.columnnombre_profesor = new DataColumn("nombre_profesor", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnnombre_profesor);
				this.columnclave_salon = new DataColumn("clave_salon", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnclave_salon);
				this.columnnombre_salon = new DataColumn("nombre_salon", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnnombre_salon);
				this.columnclave_grupo = new DataColumn("clave_grupo", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnclave_grupo);
				this.columnmateria_actividad = new DataColumn("materia_actividad", typeof(string), null, MappingType.Element);
				base.Columns.Add(this.columnmateria_actividad);
				this.columnhoras_periodo1 = new DataColumn("horas_periodo1", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnhoras_periodo1);
				this.columnhoras_periodo2 = new DataColumn("horas_periodo2", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnhoras_periodo2);
				this.columnclave_materia_estatus = new DataColumn("clave_materia_estatus", typeof(decimal), null, MappingType.Element);
				base.Columns.Add(this.columnclave_materia_estatus);
				// The AllowDBNull and MaxLength rules below are enforced when rows are added or
				// edited; the profesor surname columns, clave_profesor, clave_materia_estatus and
				// materia_actividad are the ones left nullable.
				this.columnhora_inicio.AllowDBNull = false;
				this.columnhora_final.AllowDBNull = false;
				this.columndias.AllowDBNull = false;
				// dias holds at most 7 characters.
				this.columndias.MaxLength = 7;
				this.columnclave_habitat.AllowDBNull = false;
				this.columnclave_habitat.MaxLength = 5;
				this.columnclave_materia.AllowDBNull = false;
				this.columnnombre_materia.AllowDBNull = false;
				this.columnnombre_materia.MaxLength = 80;
				this.columnapellido_paterno_profesor.MaxLength = 30;
				this.columnapellido_materno_profesor.MaxLength = 30;
				this.columnnombre_profesor.AllowDBNull = false;
				this.columnnombre_profesor.MaxLength = 30;
				this.columnclave_salon.AllowDBNull = false;
				this.columnclave_salon.MaxLength = 5;
				this.columnnombre_salon.AllowDBNull = false;
				this.columnnombre_salon.MaxLength = 50;
				this.columnclave_grupo.AllowDBNull = false;
				this.columnclave_grupo.MaxLength = 3;
				// materia_actividad is read only, so once a row is in the table this value can no
				// longer be changed through the row.
				this.columnmateria_actividad.ReadOnly = true;
				this.columnmateria_actividad.MaxLength = 7;
				this.columnhoras_periodo1.AllowDBNull = false;
				this.columnhoras_periodo2.AllowDBNull = false;
			}

			/// <summary> 
			///                Creates a new <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> row.
			///            </summary>
			[DebuggerNonUserCode]
			public escolarDataSet.HorarioDeMateriasRow NewHorarioDeMateriasRow()
			{
				return (escolarDataSet.HorarioDeMateriasRow)NewRow();
			}

			/// <summary>
			///Creates a new <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> row.
			///</summary>
			[DebuggerNonUserCode]
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
			{
				// Makes every row created by this table a HorarioDeMateriasRow, which the casts in
				// the indexer and event handlers depend on.
				return new escolarDataSet.HorarioDeMateriasRow(builder);
			}

			[DebuggerNonUserCode]
			protected override Type GetRowType()
			{
				return typeof(escolarDataSet.HorarioDeMateriasRow);
			}

			[DebuggerNonUserCode]
			protected override void OnRowChanged(DataRowChangeEventArgs e)
			{
				// The base handlers run first, then the typed event, which is raised only when at
				// least one handler is attached.
				base.OnRowChanged(e);
				if (this.HorarioDeMateriasRowChangedEvent != null)
				{
					this.HorarioDeMateriasRowChangedEvent(this, new escolarDataSet.HorarioDeMateriasRowChangeEvent((escolarDataSet.HorarioDeMateriasRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode]
			protected override void OnRowChanging(DataRowChangeEventArgs e)
			{
				base.OnRowChanging(e);
				if (this.HorarioDeMateriasRowChangingEvent != null)
				{
					this.HorarioDeMateriasRowChangingEvent(this, new escolarDataSet.HorarioDeMateriasRowChangeEvent((escolarDataSet.HorarioDeMateriasRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode]
			protected override void OnRowDeleted(DataRowChangeEventArgs e)
			{
				base.OnRowDeleted(e);
				if (this.HorarioDeMateriasRowDeletedEvent != null)
				{
					this.HorarioDeMateriasRowDeletedEvent(this, new escolarDataSet.HorarioDeMateriasRowChangeEvent((escolarDataSet.HorarioDeMateriasRow)e.Row, e.Action));
				}
			}

			[DebuggerNonUserCode]
			protected override void OnRowDeleting(DataRowChangeEventArgs e)
			{
				base.OnRowDeleting(e);
				if (this.HorarioDeMateriasRowDeletingEvent != null)
				{
					this.HorarioDeMateriasRowDeletingEvent(this, new escolarDataSet.HorarioDeMateriasRowChangeEvent((escolarDataSet.HorarioDeMateriasRow)e.Row, e.Action));
				}
			}

			/// <summary> 
			///Removes a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeMateriasRow"></see> row from the current instance.
			///</summary>
			[DebuggerNonUserCode]
			public void RemoveHorarioDeMateriasRow(escolarDataSet.HorarioDeMateriasRow row)
			{
				Rows.Remove(row);
			}

			[DebuggerNonUserCode]
			public static XmlSchemaComplexType GetTypedTableSchema(XmlSchemaSet xs)
			{
				XmlSchemaComplexType xmlSchemaComplexType = new XmlSchemaComplexType();
				XmlSchemaSequence xmlSchemaSequence = new XmlSchemaSequence();
				escolarDataSet escolarDataSet = new escolarDataSet();
				// Lets any XML Schema content appear zero or more times before the data, so an
				// inline schema can travel with the table.
				XmlSchemaAny item = new XmlSchemaAny
				{
					Namespace = "http://www.w3.org/2001/XMLSchema",
					MinOccurs = 0m,
					MaxOccurs = decimal.MaxValue,
					ProcessContents = XmlSchemaContentProcessing.Lax
				};
				xmlSchemaSequence.Items.Add(item);
				// Requires at least one element from the diffgram namespace, which is how DataSet
				// serializes row contents and their change state.
				XmlSchemaAny item2 = new XmlSchemaAny
				{
					Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1",
					MinOccurs = 1m,
					ProcessContents = XmlSchemaContentProcessing.Lax
				};
				xmlSchemaSequence.Items.Add(item2);
				// The fixed namespace and table type name let a reader of the schema map it back
				// to this typed table.
				XmlSchemaAttribute attribute = new XmlSchemaAttribute
				{
					Name = "namespace",
					FixedValue = escolarDataSet.Namespace
				};
				xmlSchemaComplexType.Attributes.Add(attribute);
				XmlSchemaAttribute attribute2 = new XmlSchemaAttribute
				{
					Name = "tableTypeName",
					FixedValue = "HorarioDeMateriasDataTable"
				};
				xmlSchemaComplexType.Attributes.Add(attribute2);
				// The schema check below returns early only when an identical schema for the
				// dataset's target namespace is already in the set, so the same schema is never
				// added twice when several typed tables are serialized together.
				xmlSchemaComplexType.Particle = xmlSchemaSequence;
				XmlSchema schemaSerializable = escolarDataSet.GetSchemaSerializable();
				bool flag = xs.Contains(schemaSerializable.TargetNamespace);
				if (flag)
				{
					// Both schemas are written to memory streams and compared byte by byte; equal
					// length is checked first so the byte loop only runs when a match is possible.
					MemoryStream memoryStream = new MemoryStream();
					MemoryStream memoryStream2 = new MemoryStream();
					try
					{
						XmlSchema xmlSchema = null;
						schemaSerializable.Write(memoryStream);
						foreach (XmlSchema xmlSchema2 in xs.Schemas(schemaSerializable.TargetNamespace))
						{
							memoryStream2.SetLength(0L);
							xmlSchema2.Write(memoryStream2);
							flag = (memoryStream.Length == memoryStream2.Length);
							if (flag)
							{
								memoryStream.Position = 0L;
								memoryStream2.Position = 0L;
								// The loop stops at the first differing byte or at the end of the
								// first stream; reaching the end means every byte matched.
								while (memoryStream.Position != memoryStream.Length && memoryStream.ReadByte() == memoryStream2.ReadByte())
								{
								}
								flag = (memoryStream.Position == memoryStream.Length);
								if (flag)
								{
									return xmlSchemaComplexType;
								}
							}
						}
					}
					finally
					{
						// The streams are closed in the finally block so that an early return from
						// inside the loop still releases them.
						flag = (memoryStream != null);
						if (flag)
						{
							memoryStream.Close();
						}
						flag = (memoryStream2 != null);
						if (flag)
						{
							memoryStream2.Close();
						}
					}
				}
				// Reached when no schema for the target namespace exists yet, or none of the
				// existing ones matched byte for byte.
				xs.Add(schemaSerializable);
				return xmlSchemaComplexType;
			}
		}
		///<summary>
		///                Represents the strongly named DataTable class.
		///            </summary>
		[XmlSchemaProvider("GetTypedTableSchema"), Serializable, GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
		public partial class HorarioDeActividadesDataTable : DataTable, IEnumerable
		{

			private DataColumn columnclave_profesor;

			private DataColumn columnclave_salon;

			private DataColumn columndias;

			private DataColumn columnhora_inicio;

			private DataColumn columnhora_final;

			private DataColumn columnnombre_profesor;

			private DataColumn columnapellido_paterno_profesor;

			private DataColumn columnapellido_materno_profesor;

			private DataColumn columnnombre_salon;

			private DataColumn columnclave_habitat;

			private DataColumn columnclave_materia;

			private DataColumn columnnombre_materia;

			private DataColumn columnclave_grupo;

			private DataColumn columnmateria_actividad;

			private DataColumn columnhoras_periodo1;

			private DataColumn columnhoras_periodo2;

			private escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowChangingEvent;

			private escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowChangedEvent;

			private escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowDeletingEvent;

			private escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowDeletedEvent;

			[DebuggerNonUserCode]
			public HorarioDeActividadesDataTable()
			{
				base.TableName = "HorarioDeActividades";
				this.BeginInit();
				this.InitClass();
				this.EndInit();
			}

			[DebuggerNonUserCode]
			internal HorarioDeActividadesDataTable(DataTable table)
			{
				// Same settings copy as in HorarioDeMateriasDataTable; the source table must
				// belong to a DataSet.
				base.TableName = table.TableName;
				if (table.CaseSensitive != table.DataSet.CaseSensitive)
				{
					base.CaseSensitive = table.CaseSensitive;
				}
				if (table.Locale.ToString() != table.DataSet.Locale.ToString())
				{
					base.Locale = table.Locale;
				}
				if (table.Namespace != table.DataSet.Namespace)
				{
					base.Namespace = table.Namespace;
				}
				base.Prefix = table.Prefix;
				base.MinimumCapacity = table.MinimumCapacity;
			}

			[DebuggerNonUserCode]
			protected HorarioDeActividadesDataTable(SerializationInfo info, StreamingContext context) : base(info, context)
			{
				this.InitVars();
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.clave_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_profesorColumn
			{
				get
				{
					return this.columnclave_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.clave_salon"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_salonColumn
			{
				get
				{
					return this.columnclave_salon;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.dias"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn diasColumn
			{
				get
				{
					return this.columndias;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.hora_inicio"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn hora_inicioColumn
			{
				get
				{
					return this.columnhora_inicio;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.hora_final"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn hora_finalColumn
			{
				get
				{
					return this.columnhora_final;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.nombre_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn nombre_profesorColumn
			{
				get
				{
					return this.columnnombre_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.apellido_paterno_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn apellido_paterno_profesorColumn
			{
				get
				{
					return this.columnapellido_paterno_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.apellido_materno_profesor"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn apellido_materno_profesorColumn
			{
				get
				{
					return this.columnapellido_materno_profesor;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.nombre_salon"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn nombre_salonColumn
			{
				get
				{
					return this.columnnombre_salon;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.clave_habitat"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_habitatColumn
			{
				get
				{
					return this.columnclave_habitat;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.clave_materia"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_materiaColumn
			{
				get
				{
					return this.columnclave_materia;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.nombre_materia"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn nombre_materiaColumn
			{
				get
				{
					return this.columnnombre_materia;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.clave_grupo"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn clave_grupoColumn
			{
				get
				{
					return this.columnclave_grupo;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.materia_actividad"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn materia_actividadColumn
			{
				get
				{
					return this.columnmateria_actividad;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.horas_periodo1"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn horas_periodo1Column
			{
				get
				{
					return this.columnhoras_periodo1;
				}
			}

			/// <summary> 
			///Gets the column that holds the strongly typed <see cref="P:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividades.horas_periodo2"></see> property value.
			///</summary>
			[DebuggerNonUserCode]
			public DataColumn horas_periodo2Column
			{
				get
				{
					return this.columnhoras_periodo2;
				}
			}

			/// <summary> 
			///                Gets the typed table's number of rows.
			///            </summary>
			[Browsable(false), DebuggerNonUserCode]
			public int Count
			{
				get
				{
					return Rows.Count;
				}
			}

			/// <summary> 
			///Gets the strongly typed <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> row at a specified index.
			///</summary>
			[DebuggerNonUserCode]
			public escolarDataSet.HorarioDeActividadesRow this[int index]
			{
				get
				{
					return (escolarDataSet.HorarioDeActividadesRow)Rows[index];
				}
			}

			/// <summary> 
			///Occurs before a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> is changed.
			///</summary>
			public event escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowChanging
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeActividadesRowChangingEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Combine(this.HorarioDeActividadesRowChangingEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeActividadesRowChangingEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Remove(this.HorarioDeActividadesRowChangingEvent, value);
				}
			}

			/// <summary> 
			///Occurs after a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> has been changed successfully.
			///</summary>
			public event escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowChanged
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeActividadesRowChangedEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Combine(this.HorarioDeActividadesRowChangedEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeActividadesRowChangedEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Remove(this.HorarioDeActividadesRowChangedEvent, value);
				}
			}

			/// <summary> 
			///Occurs before a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> is deleted.
			///</summary>
			public event escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowDeleting
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeActividadesRowDeletingEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Combine(this.HorarioDeActividadesRowDeletingEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeActividadesRowDeletingEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Remove(this.HorarioDeActividadesRowDeletingEvent, value);
				}
			}

			/// <summary> 
			///Occurs after a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> has been deleted.
			///</summary>
			public event escolarDataSet.HorarioDeActividadesRowChangeEventHandler HorarioDeActividadesRowDeleted
			{
				[MethodImpl(MethodImplOptions.Synchronized)]
				add
				{
					this.HorarioDeActividadesRowDeletedEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Combine(this.HorarioDeActividadesRowDeletedEvent, value);
				}
				[MethodImpl(MethodImplOptions.Synchronized)]
				remove
				{
					this.HorarioDeActividadesRowDeletedEvent = (escolarDataSet.HorarioDeActividadesRowChangeEventHandler)Delegate.Remove(this.HorarioDeActividadesRowDeletedEvent, value);
				}
			}

			/// <summary> 
			///Adds a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> row to the current instance.
			///</summary>
			[DebuggerNonUserCode]
			public void AddHorarioDeActividadesRow(escolarDataSet.HorarioDeActividadesRow row)
			{
				Rows.Add(row);
			}

			/// <summary> 
			///Adds a <see cref="T:ImprimeMapaDeHorarioDelProfesor.escolarDataSet.HorarioDeActividadesRow"></see> row to the current instance.
			///</summary>
			[DebuggerNonUserCode]
			public escolarDataSet.HorarioDeActividadesRow AddHorarioDeActividadesRow(decimal clave_profesor, string clave_salon, string dias, decimal hora_inicio, decimal hora_final, string nombre_profesor, string apellido_paterno_profesor, string apellido_materno_profesor, string nombre_salon, string clave_habitat, string clave_materia, string nombre_materia, string clave_grupo, string materia_actividad, decimal horas_periodo1, decimal horas_periodo2)
			{
				// The ItemArray order here follows this table's own column order, which differs
				// from HorarioDeMaterias; the two parameter lists are not interchangeable.
				escolarDataSet.HorarioDeActividadesRow modelo = (escolarDataSet.HorarioDeActividadesRow)NewRow();
				// clave_materia is a string in this table but a decimal in HorarioDeMaterias, so
				// values cannot be copied between the two tables without conversion.
				modelo.ItemArray = new object[]
				{
					clave_profesor,
					clave_salon,
					dias,
					hora_inicio,
					hora_final,
					nombre_profesor,
					apellido_paterno_profesor,
					apellido_materno_profesor,
					nombre_salon,
					clave_habitat,
					clave_materia,
					nombre_materia,
					clave_grupo,
					materia_actividad,
					horas_periodo1,
					horas_periodo2
				};
				Rows.Add(modelo);
				return modelo;
			}

			/// <summary>
			///Gets the typed table's rows enumerator.
			///</summary>
			[DebuggerNonUserCode]
			public virtual IEnumerator GetEnumerator()
			{
				return Rows.GetEnumerator();
			}

			[DebuggerNonUserCode]
			public override DataTable Clone()
			{
				// As in HorarioDeMateriasDataTable, the clone's column fields have to be rebound
				// after the base copy.
				escolarDataSet.HorarioDeActividadesDataTable horarioDeActividadesDataTable = (escolarDataSet.HorarioDeActividadesDataTable)base.Clone();
				horarioDeActividadesDataTable.InitVars();
				return horarioDeActividadesDataTable;
			}

			[DebuggerNonUserCode]
			protected override DataTable CreateInstance()
			{
				return new escolarDataSet.HorarioDeActividadesDataTable();
			}
		}
	}
}
