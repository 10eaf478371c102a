Option Strict Off
Option Explicit On

Partial Public Class escolarDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Consulta_EgresadosxCiclo_PRONABEDataTable
        Inherits Global.System.Data.TypedTableBase(Of Consulta_EgresadosxCiclo_PRONABERow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event Consulta_EgresadosxCiclo_PRONABERowChanged As Consulta_EgresadosxCiclo_PRONABERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event Consulta_EgresadosxCiclo_PRONABERowDeleting As Consulta_EgresadosxCiclo_PRONABERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event Consulta_EgresadosxCiclo_PRONABERowDeleted As Consulta_EgresadosxCiclo_PRONABERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddConsulta_EgresadosxCiclo_PRONABERow(ByVal row As Consulta_EgresadosxCiclo_PRONABERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddConsulta_EgresadosxCiclo_PRONABERow(ByVal curp As String, ByVal nombre_del_alumno As String, ByVal clave_del_plantel As String, ByVal nombre_del_plantel As String, ByVal clave_de_la_carrera As String, ByVal nombre_de_la_carrera As String, ByVal total_de_periodos As Decimal, ByVal tipo_de_periodo As Decimal, ByVal periodo_actual As Decimal, ByVal promedio_del_ciclo_anterior As Decimal, ByVal promedio_general As Decimal, ByVal matricula As Decimal, ByVal regular As Integer, ByVal estatus As Integer, ByVal grado_academico As Integer) As Consulta_EgresadosxCiclo_PRONABERow
            Dim rowConsulta_EgresadosxCiclo_PRONABERow As Consulta_EgresadosxCiclo_PRONABERow = CType(Me.NewRow,Consulta_EgresadosxCiclo_PRONABERow)
            Dim columnValuesArray() As Object = New Object() {curp, nombre_del_alumno, clave_del_plantel, nombre_del_plantel, clave_de_la_carrera, nombre_de_la_carrera, total_de_periodos, tipo_de_periodo, periodo_actual, promedio_del_ciclo_anterior, promedio_general, matricula, regular, estatus, grado_academico}
            rowConsulta_EgresadosxCiclo_PRONABERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowConsulta_EgresadosxCiclo_PRONABERow)
            Return rowConsulta_EgresadosxCiclo_PRONABERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As escolarDataSet.Consulta_EgresadosxCiclo_PRONABEDataTable = CType(MyBase.Clone,escolarDataSet.Consulta_EgresadosxCiclo_PRONABEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New escolarDataSet.Consulta_EgresadosxCiclo_PRONABEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columncurp = MyBase.Columns("curp")
            Me.columnnombre_del_alumno = MyBase.Columns("nombre del alumno")
            Me.columnclave_del_plantel = MyBase.Columns("clave del plantel")
            Me.columnnombre_del_plantel = MyBase.Columns("nombre del plantel")
            Me.columnclave_de_la_carrera = MyBase.Columns("clave de la carrera")
            Me.columnnombre_de_la_carrera = MyBase.Columns("nombre de la carrera")
            Me.columntotal_de_periodos = MyBase.Columns("total de periodos")
            Me.columntipo_de_periodo = MyBase.Columns("tipo de periodo")
            Me.columnperiodo_actual = MyBase.Columns("periodo actual")
            Me.columnpromedio_del_ciclo_anterior = MyBase.Columns("promedio del ciclo anterior")
            Me.columnpromedio_general = MyBase.Columns("promedio general")
            Me.columnmatricula = MyBase.Columns("matricula")
            Me.columnregular = MyBase.Columns("regular")
            Me.columnestatus = MyBase.Columns("estatus")
            Me.columngrado_academico = MyBase.Columns("grado academico")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columncurp = New Global.System.Data.DataColumn("curp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurp)
            Me.columnnombre_del_alumno = New Global.System.Data.DataColumn("nombre del alumno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre_del_alumno)
            Me.columnclave_del_plantel = New Global.System.Data.DataColumn("clave del plantel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclave_del_plantel)
            Me.columnnombre_del_plantel = New Global.System.Data.DataColumn("nombre del plantel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre_del_plantel)
            Me.columnclave_de_la_carrera = New Global.System.Data.DataColumn("clave de la carrera", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclave_de_la_carrera)
            Me.columnnombre_de_la_carrera = New Global.System.Data.DataColumn("nombre de la carrera", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre_de_la_carrera)
            Me.columntotal_de_periodos = New Global.System.Data.DataColumn("total de periodos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_de_periodos)
            Me.columntipo_de_periodo = New Global.System.Data.DataColumn("tipo de periodo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipo_de_periodo)
            Me.columnperiodo_actual = New Global.System.Data.DataColumn("periodo actual", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnperiodo_actual)
            Me.columnpromedio_del_ciclo_anterior = New Global.System.Data.DataColumn("promedio del ciclo anterior", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpromedio_del_ciclo_anterior)
            Me.columnpromedio_general = New Global.System.Data.DataColumn("promedio general", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpromedio_general)
            Me.columnmatricula = New Global.System.Data.DataColumn("matricula", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmatricula)
            Me.columnregular = New Global.System.Data.DataColumn("regular", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregular)
            Me.columnestatus = New Global.System.Data.DataColumn("estatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestatus)
            Me.columngrado_academico = New Global.System.Data.DataColumn("grado academico", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrado_academico)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnmatricula}, false))
            Me.columncurp.MaxLength = 18
            Me.columnnombre_del_alumno.ReadOnly = true
            Me.columnnombre_del_alumno.MaxLength = 132
            Me.columnclave_del_plantel.MaxLength = 50
            Me.columnnombre_del_plantel.AllowDBNull = false
            Me.columnnombre_del_plantel.MaxLength = 50
            Me.columnclave_de_la_carrera.MaxLength = 50
            Me.columnnombre_de_la_carrera.MaxLength = 140
            Me.columntotal_de_periodos.ReadOnly = true
            Me.columnpromedio_del_ciclo_anterior.ReadOnly = true
            Me.columnmatricula.Unique = true
            Me.columnregular.ReadOnly = true
            Me.columnestatus.ReadOnly = true
            Me.columngrado_academico.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewConsulta_EgresadosxCiclo_PRONABERow() As Consulta_EgresadosxCiclo_PRONABERow
            Return CType(Me.NewRow,Consulta_EgresadosxCiclo_PRONABERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Consulta_EgresadosxCiclo_PRONABERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Consulta_EgresadosxCiclo_PRONABERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent Consulta_EgresadosxCiclo_PRONABERowChanged(Me, New Consulta_EgresadosxCiclo_PRONABERowChangeEvent(CType(e.Row,Consulta_EgresadosxCiclo_PRONABERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent Consulta_EgresadosxCiclo_PRONABERowChanging(Me, New Consulta_EgresadosxCiclo_PRONABERowChangeEvent(CType(e.Row,Consulta_EgresadosxCiclo_PRONABERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent Consulta_EgresadosxCiclo_PRONABERowDeleted(Me, New Consulta_EgresadosxCiclo_PRONABERowChangeEvent(CType(e.Row,Consulta_EgresadosxCiclo_PRONABERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent Consulta_EgresadosxCiclo_PRONABERowDeleting(Me, New Consulta_EgresadosxCiclo_PRONABERowChangeEvent(CType(e.Row,Consulta_EgresadosxCiclo_PRONABERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveConsulta_EgresadosxCiclo_PRONABERow(ByVal row As Consulta_EgresadosxCiclo_PRONABERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As escolarDataSet = New escolarDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Consulta_EgresadosxCiclo_PRONABEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class PromedioAlumnos_Top10Row
        Inherits Global.System.Data.DataRow
        
        Private tablePromedioAlumnos_Top10 As PromedioAlumnos_Top10DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePromedioAlumnos_Top10 = CType(Me.Table,PromedioAlumnos_Top10DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property clave_unica() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePromedioAlumnos_Top10.clave_unicaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'clave_unica' in table 'PromedioAlumnos_Top10' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePromedioAlumnos_Top10.clave_unicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property alumno() As String
            Get
                Try 
                    Return CType(Me(Me.tablePromedioAlumnos_Top10.alumnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alumno' in table 'PromedioAlumnos_Top10' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePromedioAlumnos_Top10.alumnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property clave_carrera() As String
            Get
                Try 
                    Return CType(Me(Me.tablePromedioAlumnos_Top10.clave_carreraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'clave_carrera' in table 'PromedioAlumnos_Top10' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePromedioAlumnos_Top10.clave_carreraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property promedio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePromedioAlumnos_Top10.promedioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'promedio' in table 'PromedioAlumnos_Top10' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePromedioAlumnos_Top10.promedioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property generacion() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePromedioAlumnos_Top10.generacionColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'generacion' in table 'PromedioAlumnos_Top10' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePromedioAlumnos_Top10.generacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property carrera() As String
            Get
                Try 
                    Return CType(Me(Me.tablePromedioAlumnos_Top10.carreraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'carrera' in table 'PromedioAlumnos_Top10' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePromedioAlumnos_Top10.carreraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isclave_unicaNull() As Boolean
            Return Me.IsNull(Me.tablePromedioAlumnos_Top10.clave_unicaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setclave_unicaNull()
            Me(Me.tablePromedioAlumnos_Top10.clave_unicaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsalumnoNull() As Boolean
            Return Me.IsNull(Me.tablePromedioAlumnos_Top10.alumnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetalumnoNull()
            Me(Me.tablePromedioAlumnos_Top10.alumnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isclave_carreraNull() As Boolean
            Return Me.IsNull(Me.tablePromedioAlumnos_Top10.clave_carreraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setclave_carreraNull()
            Me(Me.tablePromedioAlumnos_Top10.clave_carreraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IspromedioNull() As Boolean
            Return Me.IsNull(Me.tablePromedioAlumnos_Top10.promedioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetpromedioNull()
            Me(Me.tablePromedioAlumnos_Top10.promedioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsgeneracionNull() As Boolean
            Return Me.IsNull(Me.tablePromedioAlumnos_Top10.generacionColumn)
        End Function
        
    End Class
    
End Class
