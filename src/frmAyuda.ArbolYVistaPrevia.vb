' Backs a help form that saves the permission tree to the arbol table, edits customer answers and
' previews them as HTML, and reloads the link, tree and audio views when a category button is
' pressed. Saving walks trvPermisos depth-first and asks the database for the next id before each
' insert, so id lookups and inserts have to alternate. The preview is rebuilt on every answer edit
' from the shared fields _audioStatus, _previewMode, _selectedCategoryId and cont_url. The
' category handler sets _selectedCategoryId, and the loaders and later previews run after it.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ConexionBD.ConexionBD
Imports EnvioEmail.EnvioEmail
Imports Utilidades.Utilidades
Imports System.Data.SqlClient
Imports PermisosEmpleado
Imports System.Diagnostics.Process
Imports System.Speech
Imports System.Speech.Synthesis
Imports Listados.Listados
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports Comprobaciones.Comprobaciones

Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    Private Function CrearPermiso(ByVal p As Permisos, ByVal titulo As String) As TreeNode
        Dim nodo As New TreeNode
        nodo.Text = titulo
        nodo.Tag = p
        Return nodo

    End Function

    Private Sub trvPermisos_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvPermisos.AfterSelect

    End Sub


    ''' <summary>
    ''' This call runs before the prompt, so it runs even when the user answers No.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CargarPermisosUsuario()
        Dim result As MsgBoxResult = MsgBox("Desea Grabar los Cambios?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Grabacion")
        If result = MsgBoxResult.Yes Then

            GrabarArbol()

            MsgBox("Cambios Grabados", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)
        End If
    End Sub

    ''' <summary>
    ''' Saves every root node with padre 0, then its subtree. Each node's Tag is overwritten with
    ''' its new id (a Long), so any Permisos object put there by CrearPermiso is gone after a save.
    ''' </summary>
    Private Sub GrabarArbol()
        Dim idNodoPadre As Long = 0
        Dim idNodo As Long = 0

        For Each n As TreeNode In trvPermisos.Nodes

            ' Ids come from max(id)+1, so each insert must finish before the next nuevoIdArbol
            ' call, or two nodes would get the same id. If max(id) is 7, this root gets 8 and its
            ' first child gets 9 with padre 8.
            idNodo = nuevoIdArbol()
            n.Tag = idNodo
            idNodoPadre = idNodo


            ' Single quotes are doubled so the node text stays inside the SQL string literal.
            ' Roots are stored with padre 0, and every node gets posicion 0, so sibling order is
            ' not kept.
            Dim consulta = "insert into arbol (id, padre, posicion,nombre,nodo_original) values (" + CStr(idNodo) + ",0,0,'" + n.Text.Replace("'", "''") + "',0)"
            _database.GrabacionBD(consulta)
            IncluirNodosHijosArbol(n, idNodo)
        Next

    End Sub
    ''' <summary>
    ''' Visits the subtree in preorder. Each child is inserted with its parent's new id before the
    ''' method recurses into that child's own children.
    ''' </summary>
    Private Sub IncluirNodosHijosArbol(ByVal n As TreeNode, ByVal idNodoPadre As Long)
        Dim idNodo As Long = 0

        If n.Nodes.Count > 0 Then

            For Each t As TreeNode In n.Nodes

                idNodo = nuevoIdArbol()
                t.Tag = idNodo

                Dim consulta = "insert into arbol (id, padre, posicion,nombre,nodo_original) values (" + CStr(idNodo) + "," + CStr(idNodoPadre) + ",0,'" + t.Text.Replace("'", "''") + "',0)"
                _database.GrabacionBD(consulta)
                IncluirNodosHijosArbol(t, idNodo)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns one more than the largest stored id. When the table has no rows, max(id) is NULL, so
    ''' maxId stays 0.
    ''' </summary>
    Private Function nuevoIdArbol() As Long
        Dim maxId As Long = 0
        Dim consulta As String = "select max(id) from arbol"
        Dim dr As DataTableReader = _database.ConsultaBD_DataTableReader(consulta)
        If dr.Read Then

            If IsDBNull(dr("")) = False Then
                maxId = dr("") + 1
            End If

        End If

        Return maxId
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The statement has no WHERE clause, so every row is removed, and there is no confirmation
        ' prompt first.
        Dim consulta As String = "delete from respuestas_al_cliente"
        _database.GrabacionBD(consulta)
        MsgBox("Tabla Borrada", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' A parent node must already be chosen, which is shown by a Tag above 0, before the edit
        ' panel opens.
        If lblIdPadre.Tag > 0 Then
            Panel2.BackColor = Color.GreenYellow
            txtrespuesta.Text = txtRespuestaCliente.Text
            txtPregunta.Text = txtPreguntaCliente.Text
            ' The panel is aligned with the top of trvEnlaces and placed just to its right, so it
            ' does not cover the tree.
            Panel2.Top = trvEnlaces.Top
            Panel2.Left = trvEnlaces.Left + trvEnlaces.Width
            Panel2.BringToFront()
            Panel2.Visible = True
            txtrespuesta.Focus()
        Else
            MsgBox("Selecciona el Nodo Padre", MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2)
        End If
    End Sub

    Private Sub TrvEnlaces_AfterSelect(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Panel2.Visible = False
    End Sub

    Private Sub txtRespuestaCliente_TextChanged(sender As Object, e As EventArgs) Handles txtRespuestaCliente.TextChanged
        CargarVistaPrevia()
    End Sub
    Public Sub CargarVistaPrevia()
        ' _audioStatus is used as leading text here and, below, as the file extension and MIME
        ' subtype.
        lblVistaPrevia.Text = _audioStatus & "<p>" & txtRespuestaCliente.Text & "<p>"
        If _previewMode = cv_audio Then
            ' With _selectedCategoryId 3 and _audioStatus "mp3", the source becomes cont_url &
            ' "/audio_preguntas/3.mp3" with type audio/mp3.
            lblVistaPrevia.Text = lblVistaPrevia.Text & "<audio controls> <source src='" & cont_url & "/audio_preguntas/" & _selectedCategoryId & "." & _audioStatus & "' type='audio/" & _audioStatus & "'></audio>"
        ElseIf _previewMode = cv_video Then
            lblVistaPrevia.Text = lblVistaPrevia.Text & "<video controls width='320' height='240'> <source src='" & cont_url & "videos_preguntas/" & _selectedCategoryId & "." & _audioStatus & "' type='video/mp4'></video>"
        Else
            ' Any mode other than audio or video gets a download link that passes
            ' opcionDocumento=2 and the category id as idEnlace.
            lblVistaPrevia.Text = lblVistaPrevia.Text & "<a href= " & cont_url & "enlaces_documentos.aspx?opcionDocumento=" & "2" & "&idEnlace=" & _selectedCategoryId & "  target='_top'><b>Descargar Documento</b></a>"
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If txtRespuestaCliente.Text.Length > 0 Then
            Dim nombreArchivo As String = txtRespuestaCliente.Text.Substring(txtRespuestaCliente.Text.LastIndexOf("") + 1)
            Dim ruta As String = ""
            ' For a category id outside 1 to 5, ruta stays empty, File.Exists returns False, and
            ' the message branch runs.
            Select Case _selectedCategoryId
                Case 1
                    ruta = ruta & "" & nombreArchivo
                Case 2
                    ruta = ruta & "" & nombreArchivo
                Case 3
                    ruta = ruta & "" & nombreArchivo
                Case 4
                    ruta = ruta & "" & nombreArchivo
                Case 5
                    ruta = ruta & "" & nombreArchivo
            End Select
            If File.Exists(ruta) Then
                Process.Start("", ruta)
            Else
                MsgBox("" & ruta, MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2)
            End If
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The HTML markup is copied as text, not the rendered preview.
        Clipboard.SetText(lblVistaPrevia.Text)
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button30.Click, Button29.Click, Button33.Click, Button31.Click, Button32.Click, Button24.Click, Button26.Click
        ' The category id comes from the Tag of whichever of the seven buttons was clicked.
        ' CargarVistaPrevia reads this same field.
        _selectedCategoryId = sender.Tag

        LoadProgramData()

        ' Each tree is cleared before its reload so that nodes from the previous category do not
        ' stay alongside the new ones.
        trvEnlaces.Nodes.Clear()

        LoadLinkNodes(0, Nothing)

        LoadTreeData()

        trvAudios.Nodes.Clear()
        LoadAudioNodes(0, Nothing)

        LoadSendHistory()


    End Sub


End Class
