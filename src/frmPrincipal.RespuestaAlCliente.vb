Option Compare Text
Imports Utilidades.Conversiones
Imports Utilidades.Fechas
Imports ConexionBD.cConexion
Imports Utilidades.DesdeBaseDatos
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets an operator build and send a reply to a customer's question. Clicking an answer row
    ''' either opens the delete confirmation or copies the answer into a floating label. A timer
    ''' then slides that label along a straight line to the reply box, where its text replaces or
    ''' extends the reply. Clicking a question row passes its id and text into the question box. The
    ''' email address is used to look up the customer, send the reply and record the send in the
    ''' history, and the two option buttons keep the program kind in step with SyncModeOptions.
    ''' </summary>
    Private Sub HandleRespuestaCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRespuestas.CellClick
        If e.RowIndex > -1 Then
            If e.ColumnIndex = gridRespuestas.Columns("colSeleccionar").Index Then
                ShowDeleteConfirmation(CLng(gridRespuestas.Rows(e.RowIndex).Cells("colIdProblema").Value),
                                  CLng(gridRespuestas.Rows(e.RowIndex).Cells("colIdResolucion").Value),
                                  CStr(gridRespuestas.Rows(e.RowIndex).Cells("colProblema").Value),
                                  CStr(gridRespuestas.Rows(e.RowIndex).Cells("colRespuesta").Value))
            Else
                If gridRespuestas.Rows(e.RowIndex).Cells("colRespuesta").Value.ToString <> "" Then
                    lblMensajeEnviado.Visible = True
                    ' Concatenation is offered only when the reply box already holds more than one
                    ' character. The user can still refuse it, which makes the click replace the
                    ' reply.
                    _concatenateAnswer = txtRespuestaCliente.Text.Length > 1
                    If txtRespuestaCliente.Text.Length > 1 Then
                        Select Case MsgBox("¿Quieres concatenar esta respuesta con la escrita anteriormente?", MsgBoxStyle.YesNo, "Ejemplo Software")
                            Case MsgBoxResult.No
                                _concatenateAnswer = False
                        End Select
                    End If
                    lblMovRespuesta.Text = CStr(gridRespuestas.Rows(e.RowIndex).Cells("colRespuesta").Value)
                    lblMovRespuesta.Tag = gridRespuestas.Rows(e.RowIndex).Cells("colIdResolucion").Value
                    Dim alturaTotal As Single = 0
                    ' The label is placed over the clicked row by adding up the heights of the
                    ' rows above it. For example, with 22-pixel rows, clicking row 3 puts it 66
                    ' pixels below the column headers.
                    For n As Integer = 0 To e.RowIndex - 1
                        alturaTotal = alturaTotal + gridRespuestas.Rows(n).Height
                    Next
                    lblMovRespuesta.Top = gridRespuestas.Top + gridRespuestas.ColumnHeadersHeight + alturaTotal
                    lblMovRespuesta.Left = gridRespuestas.Left
                    lblMovRespuesta.Visible = True
                    lblMovRespuesta.BackColor = Color.Yellow
                    StartAnswerAnimation()
                    ' Handing the question on relies on _concatenateAnswer, so it must run after
                    ' the prompt above.
                    PassQuestionOn(gridRespuestas.Rows(e.RowIndex).Cells("colIdProblema").Value, gridRespuestas.Rows(e.RowIndex).Cells("colProblema").Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A similar question: its delete column opens the delete confirmation, as in gridRespuestas;
    ''' a click elsewhere hands the question on as gridRespuestas does.
    ''' </summary>
    Private Sub HandlePreguntaCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPreguntas.CellClick
        If e.RowIndex < 0 Then Exit Sub
        With gridPreguntas.Rows(e.RowIndex)
            If e.ColumnIndex = gridPreguntas.Columns("Eliminar_1").Index Then
                ShowDeleteConfirmation(CLng(.Cells("IDPregunta").Value), CLng(.Cells("PregResponsable").Value), CStr(.Cells("Descripcion").Value), CStr(.Cells("RespuestaPregunta").Value))
            Else
                PassQuestionOn(.Cells("IDPregunta").Value, .Cells("Descripcion").Value)
            End If
        End With
    End Sub

    Private Sub PassQuestionOn(idProblema As Object, problema As Object)
        ' The question id is taken when there is no current question; otherwise it is replaced
        ' only when the answer is being concatenated. The question text is written only when the
        ' box is empty, so typed text is never overwritten.
        If txtPreguntaCliente.Tag Is Nothing Or txtPreguntaCliente.Text = "" Then
            txtPreguntaCliente.Tag = idProblema
        Else
            If _concatenateAnswer Then
                txtPreguntaCliente.Tag = idProblema
            End If
        End If
        If txtPreguntaCliente.Text.Length = 0 Then
            _searchText = CStr(problema)
            txtPreguntaCliente.Text = _searchText
        End If
    End Sub
    Private Sub StartAnswerAnimation()
        Dim puntoSup As Point
        puntoSup = lblMovRespuesta.Location
        ' The label travels along the line y = m·x + b through its start point and the target. For
        ' example, going from (0,100) to (300,40) gives m = -60/300 = -0.2 and b = 40 + 0.2·300 =
        ' 100.
        _animationSlope = CDbl(_animationTarget.Y - puntoSup.Y) / (_animationTarget.X - puntoSup.X)
        _animationIntercept = _animationTarget.Y - _animationSlope * _animationTarget.X
        ' The sign of the step makes each tick move the label 15 pixels towards the target X.
        If puntoSup.X > _animationTarget.X Then
            _movementStep = -15
        Else
            _movementStep = 15
        End If
        tmrMovimiento.Enabled = True
    End Sub

    Private Sub AnimateAnswerTick(sender As Object, e As EventArgs) Handles tmrMovimiento.Tick
        ' And binds tighter than Or, so the animation stops as soon as Left passes the target X in
        ' the direction of travel.
        If _movementStep > 0 And lblMovRespuesta.Left > _animationTarget.X Or
            _movementStep < 0 And lblMovRespuesta.Left < _animationTarget.X Then
            tmrMovimiento.Enabled = False
            lblMovRespuesta.Visible = False
            If _concatenateAnswer Then
                txtRespuestaCliente.Text = txtRespuestaCliente.Text & separadorFraseRespuesta & lblMovRespuesta.Text
            Else
                txtRespuestaCliente.Text = lblMovRespuesta.Text
                ' The resolution id in Tag is copied only when the reply is replaced, so a
                ' concatenated reply keeps the id of its first answer.
                txtRespuestaCliente.Tag = lblMovRespuesta.Tag
            End If
        Else
            lblMovRespuesta.Left = lblMovRespuesta.Left + _movementStep
            ' Top is recomputed from the line after each step. With m = -0.2 and b = 100, Left 150
            ' gives Top 70.
            lblMovRespuesta.Top = _animationSlope * lblMovRespuesta.Left + _animationIntercept
        End If
    End Sub

    Private Sub HandleSearchClick(sender As Object, e As EventArgs) Handles cmdBuscarRespuesta.Click

        ' The search runs only when at least two characters have been typed.
        If txtBuscaRespuesta.Text.Length > 1 Then
            SearchPreguntas()
        End If
    End Sub

    Private Sub SendEmailClick(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        If EsCorreoValido(txtEmail.Text) Then
            Dim direcComentario As String
            Dim eCorreo As New EnvioEmail.EnviarCorreo(_database, _utilities, _isInitialized)
            ' The subject normally uses one field of the customer label, but once the email text
            ' has been edited the typed address is used instead.
            direcComentario = Split(Me.lblNomCliente.Text, separadorCadenas)(ubicacionEmailsCliente)
            If _greetByEmail Then direcComentario = txtEmail.Text
            eCorreo.EnviarMensajeAsistencia(txtEmail.Text, "Respuesta a tu pregunta: " & direcComentario, txtPreguntaCliente.Text, txtRespuestaCliente.Text, _programKind, Nothing)
            ' A send is recorded in the history only when a customer has been found. The question
            ' and answer ids come from the Tags set by PassQuestionOn and AnimateAnswerTick.
            If lblNomCliente.Tag > 0 Then
                eCorreo.GuardarHistoricoEnvios(CLng(lblNomCliente.Tag), "Asistencia al cliente", txtEmail.Text, "", CLng(_employeeAccess.codigo), CLng(txtPreguntaCliente.Tag), CLng(txtRespuestaCliente.Tag))
            End If
            ClearInputs()
            lblMensajeEnviado.Visible = True
        Else
            MsgBox("La dirección de correo electrónico no está escrita correctamente", MsgBoxStyle.Critical, "Ejemplo Software")
            txtEmail.Focus()
        End If
    End Sub

    Private Sub LoadCustomerName(sender As Object, e As EventArgs) Handles cmdBuscarCliente.Click
        Dim lista As String
        Dim consulta As String
        Dim drConsulta As DataTableReader
        lista = "SELECT * From ViewObtenerClientes WHERE idCliente is not null and idCliente<>'' "
        ' The customer lookup is limited to the configured company and, inside it, to the store,
        ' as the answer queries are.
        If _database.idCliente > 0 Then
            lista = lista & " AND codigo=" & _database.idCliente
            If _database.tienda > 0 Then
                lista = lista & " AND tienda=" & _database.tienda
            End If
        End If

        consulta = "" & lista & "" & txtEmail.Text.Replace("'", "''") & "" & txtEmail.Text.Replace("'", "''") & ""
        If _database.idCliente > 0 Then
            consulta = consulta & "" & _database.idCliente
            If _database.tienda > 0 Then
                consulta = consulta & "" & _database.tienda
            End If
        End If

        drConsulta = _database.ConsultaBD_DataTableReader(consulta)
        If drConsulta.Read Then
            ' CIF/NIF and agent code are added only when not null. The Tag keeps idCliente, which
            ' SendEmailClick reads to decide whether to record the send.
            lblNomCliente.Text = "Cliente: " & drConsulta.Item("Cliente") & IIf(IsDBNull(drConsulta.Item("CIF/NIF")), "", " - " & drConsulta.Item("CIF/NIF")) & IIf(IsDBNull(drConsulta.Item("codAgente")), "", " - " & drConsulta.Item("codAgente"))
            lblNomCliente.Tag = drConsulta.Item("idCliente")
        Else
            lblNomCliente.Text = "Nuevo cliente"
            ' With no match the label reads "Nuevo cliente" and the Tag holds cSinResultado.
            lblNomCliente.Tag = cSinResultado
        End If

    End Sub

    Private Sub HighlightSenderYellow(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        ' Late-bound members of sender are used here; these handlers are attached only to
        ' txtEmail.
        sender.BackColor = Color.Yellow
        sender.SelectAll()
    End Sub

    Private Sub OnSearchKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmail.KeyPress
        ' Pressing Enter in the email box runs the same lookup as the search button.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Call LoadCustomerName(cmdBuscarCliente, New System.EventArgs())
        End If
    End Sub

    Private Sub ShowDeleteConfirmation(idProblema As Long, idResolucion As Long, cliente As String, respuesta As String)
        ' The confirmation panel takes the size of the answer selection panel, and the button
        ' panel is hidden until the delete is confirmed or cancelled.
        frEliminar.Top = 115
        frEliminar.Left = 150
        frEliminar.Width = frSeleccionRespuesta.Width
        frEliminar.Height = frSeleccionRespuesta.Height
        frEliminar.Visible = True
        frBotones.Visible = False
        ' Both ids are kept in fields because ConfirmDeleteAnswer, not this method, performs the
        ' delete.
        _problemIdToDelete = idProblema
        _resolutionIdToDelete = idResolucion
        lblDescripcion.Text = cliente & " He obtenido la siguiente respuesta: " & respuesta

    End Sub

    Private Sub HideDeleteConfirmation(sender As Object, e As EventArgs) Handles cmdCancelarEliminar.Click
        frEliminar.Visible = False
        frBotones.Visible = True
    End Sub

    Private Sub ConfirmDeleteAnswer(sender As Object, e As EventArgs) Handles cmdEliminarProveedor.Click
        ' Each delete matches codigo. The database layer reports a failed delete on the console
        ' and returns 0 instead of throwing, so the grid is reloaded from LoadAllAnswers either
        ' way.
        _database.Delete_BD_Local("Problemas", "codigo=" & _problemIdToDelete)
        _database.Delete_BD_Local("Problemas_historial_solucion", "codigo=" & _resolutionIdToDelete)
        ClearInputs()
        LoadAllAnswers()
        frEliminar.Visible = False
        frBotones.Visible = True
    End Sub

    Private Sub ResetSenderBackground(sender As Object, e As EventArgs) Handles txtEmail.LostFocus
        sender.BackColor = Color.White
    End Sub

    Private Sub HandleEmailTextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        ' Editing the address sets the flag that makes the subject use it, and hides the "sent"
        ' notice left over from the last send.
        Me._greetByEmail = True
        lblMensajeEnviado.Visible = False
    End Sub

    Private Sub OnSolverOptionChanged(sender As Object, e As EventArgs) Handles optSolver.CheckedChanged
        ' These handlers act only after initialization. They react only to a button becoming
        ' checked, so SyncModeOptions setting either button keeps _programKind at the same value.
        If _isInitialized Then
            If optSolver.Checked Then _programKind = cTipoSolverSolver
        End If
    End Sub

    Private Sub OnTpvOptionChanged(sender As Object, e As EventArgs) Handles PosOption.CheckedChanged
        If _isInitialized Then
            If PosOption.Checked Then _programKind = cTipoSolverTPV
        End If
    End Sub

End Class
