' Declares the CSQL class with a school-cycle lookup that opens the caller's connection through
' Existe_Conexion_SQL and fills a table from Regresa_CiclosEscolares. The table is returned only
' when it has rows, and the connection is closed on every path.
Imports System.Data.SqlClient
Imports Compartida.ForAll
Imports Compartida.ForAll.EDO_INSCRIPCION
Friend Class CSQL
    Const DIR_SQL = "127.0.0.1"
    Friend Function Regresa_CiclosEscolares_BD(ByRef sqlconection As System.Data.SqlClient.SqlConnection) As DataTable
        Dim sqladapter As New SqlDataAdapter("Regresa_CiclosEscolares", sqlconection)
        Dim dt_ciclo As New DataTable
        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure
        Try
            Dim ok2 As Boolean = True
            If Existe_Conexion_SQL(sqlconection) = True Then
                sqladapter.Fill(dt_ciclo)
                If dt_ciclo IsNot Nothing Then
                    If dt_ciclo.Rows.Count > 0 Then
                        ' The table is returned before cleanup, so the caller owns it; an empty
                        ' result or failed open falls through to dispose it and return Nothing,
                        ' and only an exception shows this method's message.
                        sqlconection.Close()
                        Return dt_ciclo
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("NO SE ENCONTRO EL CICLO ESCOLAR", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        If sqladapter IsNot Nothing Then
            sqladapter.Dispose()
            sqladapter = Nothing
        End If
        If dt_ciclo IsNot Nothing Then
            dt_ciclo.Dispose()
            dt_ciclo = Nothing
        End If
        Return Nothing
    End Function
End Class
