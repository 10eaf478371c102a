' Shows a dialog that collects a free-text comment and, on OK, saves it against the key given to
' the constructor by running the InsertaComentarios stored procedure. The Load handler creates the
' connection, so the form must have loaded before OK is clicked. Cancel closes the dialog without
' saving. If saving fails, a message box is shown, but the dialog still closes with an OK result.
Option Compare Text
Imports System.Data.SqlClient

Public Class FEncuesta

    Dim sqlconexion As SqlConnection
    Dim clave_unica As String


    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    ''' <summary>
    ''' Keeps the key used for the insert. The parameterless constructor leaves it as Nothing.
    ''' </summary>
    Public Sub New(ByVal cve_unica As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        clave_unica = cve_unica

    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        DialogResult = Windows.Forms.DialogResult.OK
        ' Only non-empty text is saved. An empty box still closes the dialog with OK but writes
        ' nothing.
        If tb_comentarios.Text.Length > 0 Then
            If tb_comentarios.Text <> "" Then
                InsertaComentarios_BD(clave_unica, tb_comentarios.Text)
            End If
        End If
        Me.Close()

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FEncuesta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The connection is only created here. Each insert opens and closes it.
        sqlconexion = New SqlConnection(My.Settings.TMP_escolarConnectionString)
    End Sub
    Private Sub InsertaComentarios_BD(ByVal clave_unica As String, ByVal comentarios As String)

        ' Fill is used only to execute the procedure. The returned table is discarded.
        Dim daComentarios As New SqlDataAdapter("InsertaComentarios", sqlconexion)
        Dim dtComentarios As DataTable = Nothing

        daComentarios.SelectCommand.CommandType = CommandType.StoredProcedure

        '@clave int,
        '@coment ntext
        With daComentarios
            .SelectCommand.Parameters.Add("@clave", SqlDbType.Int, 7)
            ' The string key is converted to int when the command runs, so a non-numeric key fails
            ' inside the Try and shows the error message.
            .SelectCommand.Parameters("@clave").Value = clave_unica
            .SelectCommand.Parameters.Add("@coment", SqlDbType.NText)
            .SelectCommand.Parameters("@coment").Value = comentarios
        End With
        Try
            sqlconexion.Open()
            dtComentarios = New DataTable
            daComentarios.Fill(dtComentarios)
            daComentarios.Dispose()
            sqlconexion.Close()
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al guardar sus comentarios", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Closes the connection when an exception skipped the Close inside the Try.
        If sqlconexion.State = ConnectionState.Open Then sqlconexion.Close()
        daComentarios.Dispose()
        If Not dtComentarios Is Nothing Then
            dtComentarios.Dispose()
            dtComentarios = Nothing
        End If
    End Sub
End Class
