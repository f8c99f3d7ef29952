' Handles the answer side of the help form: saving a typed answer, emailing it, copying it, and
' browsing earlier searches. Saving reuses the answer id kept in txtRespuestaTexto.Tag or takes a
' new one, keeps the old text in ANTERIOR, points the live tree rows under the parent in
' lblIdPadre.Tag at that id, and then writes the text through RegistrarRespuesta. The
' previous-searches view loads yesterday's rows into _categoriesDataSet and builds trvAnterior
' from their IDREFERENCIA links. Selecting a node there reads its answer back through
' BuildAnswerText. Write statements go to _database and the same text is also passed to
' ejecutarAzure.
Imports Mono.Data.Sqlite
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Speech

Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    Private Sub OnSearchMessageChanged(sender As Object, e As EventArgs) Handles txtBuscaMensaje.TextChanged
        ' Runs on every keystroke, so the grid filter always follows the current search box text.
        ApplyGridFilter(txtBuscaMensaje.Text, EmbeddedResources.EmbeddedStringReader.ReadString(3538))
    End Sub

#Region "Enviar respuesta texto"

    Private Sub SaveTextResponse(sender As Object, e As EventArgs) Handles cmdGrabarRespuestaTexto.Click
        ' A Tag of zero or less means the selected parent is no longer valid, so nothing is
        ' written and the user is asked to search again.
        If lblIdPadre.Tag > 0 Then
            Dim nuevoId As Long = txtRespuestaTexto.Tag


            ' A Tag of zero or less marks a new answer, so a fresh id is taken; otherwise the
            ' current DATO is first copied into ANTERIOR, before the new text overwrites it.
            If nuevoId <= 0 Then
                nuevoId = GetNextResponseId()
            Else
                'En el campo anterior pondremos el texto que había previamente
                _database.GrabacionBD("UPDATE CNT_RESPUESTAS SET ANTERIOR = DATO WHERE ID = " & nuevoId)
                ejecutarAzure("UPDATE CNT_RESPUESTAS SET ANTERIOR = DATO WHERE ID = " & nuevoId)

            End If

            'Actualizamos los newid de los trv
            'Actualizamos en toda la cadena de padres
            Dim camposID(5) As String
            ' With _treeTableName "X", id 12 and parent 7 this builds "UPDATE CNT_ARBOLX SET
            ' TEXTORESPUESTA = 12 WHERE FECHABAJA IS NULL AND IDREFERENCIA = 7"; the sixth slot
            ' stays Nothing and String.Concat adds nothing for it.
            camposID(0) = "UPDATE CNT_ARBOL"
            camposID(1) = _treeTableName
            camposID(2) = " SET TEXTORESPUESTA = "
            camposID(3) = nuevoId
            camposID(4) = " WHERE FECHABAJA IS NULL AND IDREFERENCIA = "
            Dim mensajeRef As String = String.Concat(camposID) & lblIdPadre.Tag

            _database.GrabacionBD(mensajeRef)
            ejecutarAzure(mensajeRef)

            ' The tree rows already point at the id before the text is stored; RegistrarRespuesta
            ' updates the row with that id or inserts one.
            RegistrarRespuesta(txtRespuestaTexto.Text, nuevoId)

            Call EnviarCorreoPablo(txtRespuestaTexto.Text)
            ' After the data reloads, the link tree is rebuilt from the root, id 0.
            Call LoadProgramData()
            'Limpiamos el arbol de relacionados
            trvEnlaces.Nodes.Clear()
            LoadLinkNodes(0, Nothing)
            Panel2.Visible = True
            MsgBox("Registro guardado satisfactoriamente", MsgBoxStyle.MsgBoxRight, Nothing)

        Else
            MsgBox("El registro ha cambiado de nivel anteriormente. Vuelva a realizar la búsqueda", MsgBoxStyle.MsgBoxRight, Nothing)

        End If
    End Sub
    ''' <summary>
    ''' Takes the highest answer id within the current client scope and adds one; the store filter
    ''' only applies when a client filter is also set. With ids 3 and 8 for client 2 it returns 9.
    ''' With no rows, or a null Max, it returns -1.
    ''' </summary>
    Private Function GetNextResponseId() As Long
        Dim nuevo As Long = -1
        Dim mensajeRespuestas As String = "SELECT Max(R.ID) As Maximo FROM CNT_RESPUESTAS R"
        If _database.idCliente > 0 Then
            mensajeRespuestas = mensajeRespuestas & " WHERE R.ID_CLIENTE = " & _database.idCliente
            If _database.tienda > 0 Then
                mensajeRespuestas = mensajeRespuestas & " AND R.ID_TIENDA = " & _database.tienda
            End If
        End If
        Dim objetoLector As DataTableReader = _database.ConsultaBD_DataTableReader(mensajeRespuestas)
        If objetoLector.Read Then
            If IsDBNull(objetoLector("Maximo")) = False Then
                nuevo = objetoLector("Maximo") + 1
            End If
        End If
        Return nuevo
    End Function

    ''' <summary>
    ''' Reads the answer text for one id, limited to the current client and store the same way as
    ''' GetNextResponseId, with the newest FECHAULTIMOMOD first. For id 5 and no client the query is
    ''' "SELECT R.ID, R.DATO FROM CNT_RESPUESTAS R WHERE R.ID = 5 ORDER BY R.FECHAULTIMOMOD DESC".
    ''' It returns an empty string when nothing matches.
    ''' </summary>
    Private Function BuildAnswerText(id As Long) As String
        Dim aliasTabla As String = "R"
        Dim retorno As String = ""
        Dim camposID(9) As String
        camposID(0) = "SELECT "
        camposID(1) = aliasTabla
        camposID(2) = ".ID, "
        camposID(3) = aliasTabla
        camposID(4) = ".DATO FROM CNT_RESPUESTAS "
        camposID(5) = aliasTabla
        camposID(6) = " WHERE "
        camposID(7) = aliasTabla
        camposID(8) = ".ID = "
        camposID(9) = id
        Dim mensajeRespuestas As String = String.Concat(camposID)
        If _database.idCliente > 0 Then
            mensajeRespuestas = mensajeRespuestas & " AND " & aliasTabla & ".ID_CLIENTE = " & _database.idCliente
            If _database.tienda > 0 Then
                mensajeRespuestas = mensajeRespuestas & " AND " & aliasTabla & ".ID_TIENDA = " & _database.tienda
            End If
        End If
        mensajeRespuestas = mensajeRespuestas & " ORDER BY " & aliasTabla & ".FECHAULTIMOMOD DESC"

        Dim objetoLector As DataTableReader = _database.ConsultaBD_DataTableReader(mensajeRespuestas)
        ' If several rows share the id, their texts are joined in date order with no separator.
        While objetoLector.Read
            retorno = retorno & objetoLector("DATO")
        End While
        Return retorno
    End Function

    ''' <summary>
    ''' Stores the text of an answer under its id, as BuildAnswerText reads it back: the row of
    ''' the id takes the new text, or a new row is written when the id has none.
    ''' </summary>
    Private Sub RegistrarRespuesta(texto As String, id As Long)
        Dim actualizar As New SqliteCommand("UPDATE CNT_RESPUESTAS SET DATO = @dato, FECHAULTIMOMOD = @fecha WHERE ID = @id", _database.conexion)
        actualizar.Parameters.AddWithValue("@dato", texto)
        ' In this format the timestamp sorts in time order when compared as text, which the
        ' FECHAULTIMOMOD ordering in BuildAnswerText relies on.
        actualizar.Parameters.AddWithValue("@fecha", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        actualizar.Parameters.AddWithValue("@id", id)
        ' No updated row means the id is new. The same command is reused for the insert, so @dato,
        ' @fecha and @id stay bound and only the client and store parameters are added.
        If actualizar.ExecuteNonQuery() = 0 Then
            actualizar.CommandText = "INSERT INTO CNT_RESPUESTAS (ID, DATO, FECHAULTIMOMOD, ID_CLIENTE, ID_TIENDA) VALUES (@id, @dato, @fecha, @cliente, @tienda)"
            actualizar.Parameters.AddWithValue("@cliente", _database.idCliente)
            actualizar.Parameters.AddWithValue("@tienda", _database.tienda)
            actualizar.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' The subject is "Cnt: " plus the part of lblNomCliente before " / " ("A / 42" gives "Cnt:
    ''' A"), or the email address itself when _greetByEmail is set.
    ''' </summary>
    Private Sub SendEmailResponse(sender As Object, e As EventArgs) Handles cmdEnviarRespuestaTexto.Click
        If EsCorreoValido(txtEmail.Text) = True Then
            Dim objetoEmail As New EnvioEmail.EnviarCorreo(_database, _utilities)
            Dim nombreCliente As String = Split(lblNomCliente.Text, " / ")(0)
            If _greetByEmail = True Then
                nombreCliente = txtEmail.Text
            End If
            Dim respuesta1 = txtRespuestaTexto.Text
            ' The client-side answer, when present, follows the typed answer on a new line.
            If txtRespuestaCliente.Text.Length > 0 Then
                respuesta1 = respuesta1 & vbCrLf & txtRespuestaCliente.Text
            End If
            Dim pregunta11 = txtPreguntaCliente.Text
            ' A pending client query in lblConsultaCliente takes the place of the question box
            ' text.
            If lblConsultaCliente.Text.Length > 0 Then
                pregunta11 = lblConsultaCliente.Text
            End If
            ' A non-empty attachment path in cmdAdjuntar.Tag replaces _adjuntos with a one-item
            ' list; otherwise _adjuntos is passed as it already stands.
            If cmdAdjuntar.Tag IsNot Nothing Then
                If cmdAdjuntar.Tag.ToString.Length > 0 Then
                    _adjuntos = New List(Of String)
                    _adjuntos.Add(cmdAdjuntar.Tag.ToString)
                End If

            End If
            objetoEmail.EnviarMensajeAsistencia(txtEmail.Text, "Cnt: " & nombreCliente, pregunta11, respuesta1, _previewMode, _adjuntos)

            ' The history entry records the question box text and the reference ids held in the
            ' Tags of the question and answer fields.
            GuardarHistoricoEnvios(3532, "Envio email", txtEmail.Text, txtPreguntaCliente.Text, _employeePermissions.codigo, txtPreguntaCliente.Tag, txtRespuestaCliente.Tag)
            ' Cleared so the next send falls back to the question box.
            lblConsultaCliente.Text = ""
            'ref: txtPreguntaCliente.Tag     refr: txtRespuestaCliente.Tag
            Call ClearFields()
            Call LoadSendHistory()
            lblMensajeEnviado.Visible = True
            Call ClearFields()
            lblMensajeEnviado.Visible = False
        Else
            MsgBox("El formato del email del formato. Revise la dirección de correo.", MsgBoxStyle.MsgBoxRight, "Formato email")
            txtEmail.Focus()
        End If
    End Sub
    Private Sub CopyResponseToClipboard(sender As Object, e As EventArgs) Handles cmdCopiarRespuestaTexto.Click
        ' Clipboard.SetText rejects an empty string, so an empty answer is skipped.
        If txtRespuestaTexto.Text.Length > 0 Then
            Clipboard.SetText(txtRespuestaTexto.Text)
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the previous-searches tree from its root, places Panel3 over the link tree and
    ''' hides the answer panel, so no stale answer stays visible.
    ''' </summary>
    Private Sub ShowPreviousQuestions(sender As Object, e As EventArgs) Handles cmdVerAnterior.Click
        trvAnterior.Nodes.Clear()
        LoadCategoriesData()
        FillTreeNodes(0, Nothing)
        Panel3.Location = trvEnlaces.Location
        Panel3.BackColor = Color.LightYellow
        Panel3.Visible = True
        Panel4.Visible = False
    End Sub

    Private Sub HidePreviousPanel(sender As Object, e As EventArgs) Handles Button19.Click
        Panel3.Visible = False
    End Sub

#End Region
    Private Sub LoadCategoriesData()
        ' Keeps only the search rows whose FECHA_BUSCAR falls on the day before today, comparing
        ' dates without their time part.
        Dim SQL As String = "SELECT * FROM CNT_ARBOL_BUSQUEDA A WHERE (CONVERT(DATETIME, CONVERT(VARCHAR(10), A.FECHA_BUSCAR, 105), 105)) = (CONVERT(DATETIME, CONVERT(VARCHAR(10), GETDATE() -1, 105), 105)) ORDER BY IDREFERENCIA DESC"
        Dim adaptadorX As New SqliteDataAdapter(SQL, _database.conexion)
        ' A new DataSet on each call, so rows from an earlier load are dropped.
        _categoriesDataSet = New DataSet("dsAnterior")
        _categoriesDataSet.Reset()
        adaptadorX.Fill(_categoriesDataSet, TB_BUSQUEDA)
    End Sub
    ''' <summary>
    ''' Adds the rows whose parent column equals intIdPadre under nodePadre, or at the top when it
    ''' is Nothing, then recurses with each row's own id. A row with id 4 and parent 0 becomes a
    ''' root, and a row with id 9 and parent 4 goes under it.
    ''' </summary>
    Private Sub FillTreeNodes(ByVal intIdPadre As Integer, ByVal nodePadre As TreeNode)

        Dim dvVistaTabla As New DataView(_categoriesDataSet.Tables(TB_BUSQUEDA))
        dvVistaTabla.RowFilter = _categoriesDataSet.Tables(TB_BUSQUEDA).Columns(CAMPO_IDR).ColumnName & OP_IGUAL & intIdPadre.ToString

        For Each lstRow As DataRowView In dvVistaTabla

            Dim ntTreeNode As New TreeNode
            ntTreeNode.Text = lstRow.Item(CAMPO_PREGUNTA).ToString().Trim()
            ' The Categoria in the Tag carries the answer id that OnTreeNodeSelected reads back.
            ntTreeNode.Tag = New Categoria(Integer.Parse(lstRow.Item(CAMPO_ID).ToString()), Integer.Parse(lstRow.Item(CAMPO_IDR).ToString()), lstRow.Item(CAMPO_PREGUNTA).ToString.Trim(), Integer.Parse(lstRow.Item(CAMPO_VISITAS).ToString()), Integer.Parse(lstRow.Item(CAMPO_IDTEXTORESPUESTA).ToString()), 0, 0)

            If nodePadre Is Nothing Then
                trvAnterior.Nodes.Add(ntTreeNode)
            Else
                nodePadre.Nodes.Add(ntTreeNode)
            End If

            FillTreeNodes(Integer.Parse(lstRow.Item(CAMPO_ID).ToString()), ntTreeNode)

        Next

    End Sub

#Region "Busqueda Audio"

    ''' <summary>
    ''' The first selection while _selectionHandled is false is ignored; the flag is then set, so
    ''' later selections are handled.
    ''' </summary>
    Private Sub OnTreeNodeSelected(sender As Object, e As TreeViewEventArgs) Handles trvAnterior.AfterSelect
        'Este sub saca el historial de las respuestas
        If _selectionHandled = True Then
            Call ClearFields()


            Dim valorCategoria = CType(e.Node.Tag, Categoria)
            ' Only nodes with an answer id show the green answer panel, placed over trvAudios.
            If valorCategoria.idRespuesta > 0 Then
                'Sacamos el texto vinculado al idrespuesta
                txtAnterior.Text = BuildAnswerText(valorCategoria.idRespuesta)
                Panel4.Location = trvAudios.Location
                Panel4.BackColor = Color.LightGreen
                Panel4.Visible = True
            Else
                txtAnterior.Text = ""
            End If
            ' The node text becomes the client question, and its name and answer id are kept for
            ' later use.
            txtPreguntaCliente.Text = e.Node.Text
            _previousBranchName = e.Node.Text
            _previousAnswerId = valorCategoria.idRespuesta
            frTextoAudio.Visible = True
        End If
        _selectionHandled = True
    End Sub

    Private Sub HidePreviousAnswerPanel(sender As Object, e As EventArgs) Handles Button20.Click
        Panel4.Visible = False
    End Sub

    Private Sub CopyPreviousAnswer(sender As Object, e As EventArgs) Handles Button21.Click
        If txtAnterior.Text.Length > 0 Then
            Clipboard.SetText(txtAnterior.Text)
        End If


    End Sub

#End Region
    ''' <summary>
    ''' The search text is lowercased before BuscarTablaArbol; the link tree is then rebuilt from
    ''' freshly loaded data. An empty box does nothing.
    ''' </summary>
    Private Sub SearchTreeByText(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        If txtBuscar.Text.Length > 0 Then
            BuscarTablaArbol(txtBuscar.Text.ToLower)
            trvEnlaces.Nodes.Clear()
            LoadDataSet()
            LoadLinkNodes(0, Nothing)
        End If
    End Sub

End Class
