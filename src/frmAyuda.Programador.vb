' Lets the user change the suggested client question stored for the selected node, then reloads
' the data and rebuilds the link tree from its root; also turns a title, message and key string
' into a permission tree node.
Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

#Region "Programador"

    Private Sub OnModifyQuestionClick(sender As Object, e As EventArgs) Handles btnModifcarPregunta.Click
        ' A Tag above zero marks a selected node; zero or less falls through to the warning.
        If lblIdPadre.Tag > 0 Then
            Dim Resultado As MsgBoxResult = MsgBox(Utilidades.Alertas("¿Desea modificar la pregunta sugerida al Cliente?"), vbYesNo + 8194 + 32 + 2 + 0, Utilidades.Configuracion.Titulo)
            If Resultado = MsgBoxResult.Yes Then
                ' Single quotes are doubled so question text containing apostrophes stays inside
                ' the SQL string literal.
                _database.GrabacionBD("UPDATE " & _treeTableName & " SET  PreguntaRelacionada='" & txtPreguntaCliente.Text.Replace("'", "''") & "' WHERE IdPreguntaSecundario=" & lblIdPadre.Tag)
                LoadProgramData()
                ' Clearing first keeps the rebuild from appending duplicate nodes.
                trvEnlaces.Nodes.Clear()
                LoadLinkNodes(0, Nothing)
            End If
        Else
            MsgBox(Utilidades.Alertas("Seleccione el nodo al que le desea modificar la pregunta relacionada"), vbOKOnly + 8194 + 48 + 0, Utilidades.Configuracion.Titulo)
        End If
    End Sub

#Region "Funciones"


    Private Function CreateLinkNode(ByVal Titulo As String, ByVal Mensaje As String, Claves As String) As TreeNode
        ' A node whose keys include Tablas gets a Seleccionar node, and any other node gets a
        ' TablaGeneral node.
        If Claves.Contains(ArbolClaves.Tablas) Then
            ' Both branches use Tablas as the first key; only the second key differs.
            Return CrearPermiso(New Permisos(ArbolClaves.Tablas, ArbolClaves.Seleccionar, Titulo), Mensaje)
        Else
            Return CrearPermiso(New Permisos(ArbolClaves.Tablas, ArbolClaves.TablaGeneral, Titulo), Mensaje)
        End If
    End Function
#End Region
#End Region
End Class
