Option Strict Off
Option Explicit On

Partial Public Class escolarDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PromedioAlumnos_Top10Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetgeneracionNull()
            Me(Me.tablePromedioAlumnos_Top10.generacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscarreraNull() As Boolean
            Return Me.IsNull(Me.tablePromedioAlumnos_Top10.carreraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetcarreraNull()
            Me(Me.tablePromedioAlumnos_Top10.carreraColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AlumnosCarrerasRow
        Inherits Global.System.Data.DataRow
        
        Private tableAlumnosCarreras As AlumnosCarrerasDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAlumnosCarreras = CType(Me.Table,AlumnosCarrerasDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property generacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableAlumnosCarreras.generacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'generacion' in table 'AlumnosCarreras' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAlumnosCarreras.generacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsgeneracionNull() As Boolean
            Return Me.IsNull(Me.tableAlumnosCarreras.generacionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetgeneracionNull()
            Me(Me.tableAlumnosCarreras.generacionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class CiclosEscolaresRow
        Inherits Global.System.Data.DataRow
        
        Private tableCiclosEscolares As CiclosEscolaresDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCiclosEscolares = CType(Me.Table,CiclosEscolaresDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ciclo_periodo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCiclosEscolares.ciclo_periodoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ciclo_periodo' in table 'CiclosEscolares' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCiclosEscolares.ciclo_periodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ciclo_periodo2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCiclosEscolares.ciclo_periodo2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ciclo_periodo2' in table 'CiclosEscolares' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCiclosEscolares.ciclo_periodo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property meses_periodo() As String
            Get
                Return CType(Me(Me.tableCiclosEscolares.meses_periodoColumn),String)
            End Get
            Set
                Me(Me.tableCiclosEscolares.meses_periodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ciclo_meses() As String
            Get
                Return CType(Me(Me.tableCiclosEscolares.ciclo_mesesColumn),String)
            End Get
            Set
                Me(Me.tableCiclosEscolares.ciclo_mesesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isciclo_periodoNull() As Boolean
            Return Me.IsNull(Me.tableCiclosEscolares.ciclo_periodoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setciclo_periodoNull()
            Me(Me.tableCiclosEscolares.ciclo_periodoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isciclo_periodo2Null() As Boolean
            Return Me.IsNull(Me.tableCiclosEscolares.ciclo_periodo2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setciclo_periodo2Null()
            Me(Me.tableCiclosEscolares.ciclo_periodo2Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AlumnosRow
        Inherits Global.System.Data.DataRow
        
        Private tableAlumnos As AlumnosDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAlumnos = CType(Me.Table,AlumnosDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property clave_unica() As Decimal
            Get
                Return CType(Me(Me.tableAlumnos.clave_unicaColumn),Decimal)
            End Get
            Set
                Me(Me.tableAlumnos.clave_unicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property alumno() As String
            Get
                Try 
                    Return CType(Me(Me.tableAlumnos.alumnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alumno' in table 'Alumnos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAlumnos.alumnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property carrera() As String
            Get
                Return CType(Me(Me.tableAlumnos.carreraColumn),String)
            End Get
            Set
                Me(Me.tableAlumnos.carreraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property generacion() As Decimal
            Get
                Return CType(Me(Me.tableAlumnos.generacionColumn),Decimal)
            End Get
            Set
                Me(Me.tableAlumnos.generacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property clave_plan_estudios() As Decimal
            Get
                Return CType(Me(Me.tableAlumnos.clave_plan_estudiosColumn),Decimal)
            End Get
            Set
                Me(Me.tableAlumnos.clave_plan_estudiosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property status() As String
            Get
                Return CType(Me(Me.tableAlumnos.statusColumn),String)
            End Get
            Set
                Me(Me.tableAlumnos.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsalumnoNull() As Boolean
            Return Me.IsNull(Me.tableAlumnos.alumnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetalumnoNull()
            Me(Me.tableAlumnos.alumnoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class Consulta_EgresadosxCiclo_PRONABERow
        Inherits Global.System.Data.DataRow
        
        Private tableConsulta_EgresadosxCiclo_PRONABE As Consulta_EgresadosxCiclo_PRONABEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableConsulta_EgresadosxCiclo_PRONABE = CType(Me.Table,Consulta_EgresadosxCiclo_PRONABEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property curp() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.curpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'curp' in table 'Consulta_EgresadosxCiclo_PRONABE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.curpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property nombre_del_alumno() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_del_alumnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombre del alumno' in table 'Consulta_EgresadosxCiclo_PRONABE' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_del_alumnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property clave_del_plantel() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_del_plantelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'clave del plantel' in table 'Consulta_EgresadosxCiclo_PRONABE' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_del_plantelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property nombre_del_plantel() As String
            Get
                Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_del_plantelColumn),String)
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_del_plantelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property clave_de_la_carrera() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_de_la_carreraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'clave de la carrera' in table 'Consulta_EgresadosxCiclo_PRONABE'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_de_la_carreraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property nombre_de_la_carrera() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_de_la_carreraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombre de la carrera' in table 'Consulta_EgresadosxCiclo_PRONABE'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_de_la_carreraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property total_de_periodos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.total_de_periodosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total de periodos' in table 'Consulta_EgresadosxCiclo_PRONABE' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.total_de_periodosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tipo_de_periodo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.tipo_de_periodoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipo de periodo' in table 'Consulta_EgresadosxCiclo_PRONABE' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.tipo_de_periodoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property periodo_actual() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.periodo_actualColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'periodo actual' in table 'Consulta_EgresadosxCiclo_PRONABE' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.periodo_actualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property promedio_del_ciclo_anterior() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.promedio_del_ciclo_anteriorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'promedio del ciclo anterior' in table 'Consulta_EgresadosxCiclo_P"& _ 
                            "RONABE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.promedio_del_ciclo_anteriorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property promedio_general() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.promedio_generalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'promedio general' in table 'Consulta_EgresadosxCiclo_PRONABE' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.promedio_generalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property matricula() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.matriculaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'matricula' in table 'Consulta_EgresadosxCiclo_PRONABE' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.matriculaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property regular() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.regularColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regular' in table 'Consulta_EgresadosxCiclo_PRONABE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.regularColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property estatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.estatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'estatus' in table 'Consulta_EgresadosxCiclo_PRONABE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.estatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grado_academico() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.grado_academicoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'grado academico' in table 'Consulta_EgresadosxCiclo_PRONABE' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.grado_academicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscurpNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.curpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetcurpNull()
            Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.curpColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isnombre_del_alumnoNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_del_alumnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setnombre_del_alumnoNull()
            Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_del_alumnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isclave_del_plantelNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_del_plantelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setclave_del_plantelNull()
            Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_del_plantelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isclave_de_la_carreraNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_de_la_carreraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setclave_de_la_carreraNull()
            Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.clave_de_la_carreraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isnombre_de_la_carreraNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_de_la_carreraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setnombre_de_la_carreraNull()
            Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.nombre_de_la_carreraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Istotal_de_periodosNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.total_de_periodosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Settotal_de_periodosNull()
            Me(Me.tableConsulta_EgresadosxCiclo_PRONABE.total_de_periodosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Istipo_de_periodoNull() As Boolean
            Return Me.IsNull(Me.tableConsulta_EgresadosxCiclo_PRONABE.tipo_de_periodoColumn)
        End Function
        
    End Class
    
End Class
