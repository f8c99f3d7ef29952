' Handles client lookup and emailed replies on the help form. Clicking search, or pressing Enter
' in the email box, queries clients whose email, or its domain part, matches the box, then fills
' the client label and reloads program data, the link and audio trees and the send history.
' Sending checks the address, builds a greeting and question, mails the answer in the current
' preview mode, logs the send and refreshes the form. Any edit of the email box sets
' _greetByEmail, and the two option buttons set _previewMode only once _hasLoaded is true.
Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    Private Sub OnSendEmailClick(sender As Object, e As EventArgs) Handles cmdEnviar.Click

        If EsCorreoValido(txtEmail.Text) = True Then
            Dim ue As New EnvioEmail.EnviarCorreo(_database, _utilities)
            Dim NombreCliente() As String
            NombreCliente = Split(lblNomCliente.Text, " ")
            Dim CuerpoMensaje As String
            ' Takes the second space-separated word of the client label as the greeting name, or
            ' its only word when the label holds one.
            CuerpoMensaje = If(NombreCliente.Length > 1, NombreCliente(1), NombreCliente(0))
            ' _greetByEmail is set by any edit of the email box, so the greeting then uses the
            ' address instead.
            If _greetByEmail = True Then
                CuerpoMensaje = txtEmail.Text
            End If
            Dim Pregunta As String
            Pregunta = txtPreguntaCliente.Text
            ' A consultation label longer than three characters overrides the typed question in
            ' the email.
            If lblConsultaCliente.Text.Length > 3 Then
                Pregunta = lblConsultaCliente.Text
            End If

            ue.EnviarMensajeEnlace(txtEmail.Text, "Hola " & CuerpoMensaje, Pregunta, txtRespuestaCliente.Text, _previewMode)
            ' The log takes the typed question text, not the label-substituted one, plus the Tag
            ' values of the question and answer boxes.
            GuardarHistoricoEnvios(0, "", txtEmail.Text, txtPreguntaCliente.Text, _employeePermissions.codigo, txtPreguntaCliente.Tag, txtRespuestaCliente.Tag)
            ' Clearing the label makes the next send fall back to the typed question.
            lblConsultaCliente.Text = ""
            ClearFields()
            LoadSendHistory()
            lblMensajeEnviado.Visible = True
        Else
            MsgBox("El direción de correo no tiene el formato adecuado." & vbCrLf &
                             "Debe contener alguna letra(minúscula o mayúscula), seguido de '@' y algún punto '.'.",
                    vbInformation, Title:="ERROR")
            txtEmail.Focus()
        End If
    End Sub

    Private Sub SearchClient(sender As Object, e As EventArgs) Handles cmdBuscarCliente.Click

        Dim tSQL As String
        tSQL = "Select nombre,apellido1,idConsulta,respuesta,email  from CLIENTES, consultas where CLIENTES.id = consultas.idCliente "
        ' The shop filter is nested, so it applies only when a client id is set.
        If _database.idCliente > 0 Then
            tSQL = tSQL & " AND CLIENTES.id = " & _database.idCliente
            If _database.tienda > 0 Then
                tSQL = tSQL & " AND CLIENTES.oficina =" & _database.tienda
            End If
        End If

        Dim dtr As DataTableReader

        Dim totSQL As String
        totSQL = "Select CLIENTES.id, nombre, apellido1, apellido2, idConsulta, respuesta, email from CLIENTES, consultas where CLIENTES.id = consultas.idCliente AND idConsulta IN (Select idConsulta from (" & tSQL & ") T where T.email = '" & txtEmail.Text.Replace("'", "''") & "' or right (T.email, Len(T.email) - Charindex(CHAR(64), T.email )) = '" & txtEmail.Text.Replace("'", "''") & "')"
        If _database.idCliente > 0 Then
            totSQL = totSQL & " AND CLIENTES.id = " & _database.idCliente
            If _database.tienda > 0 Then
                totSQL = totSQL & " AND CLIENTES.oficina =" & _database.tienda
            End If
        End If

        dtr = _database.ConsultaBD_DataTableReader(totSQL)

        ' Only the first matching row is used.
        If dtr.Read Then
            ' Each surname is appended with a leading space only when it is not null.
            lblNomCliente.Text = "" & dtr("nombre") & IIf(IsDBNull(dtr("apellido1")), "", " " & dtr("apellido1")) & IIf(IsDBNull(dtr("apellido2")), "", " " & dtr("apellido2"))
            SelectProgramOption(dtr("idConsulta"), IIf(IsDBNull(dtr("apellido1")), "", dtr("apellido1")))
            LoadProgramData()

            'Primero Limpiamos los Nodos del arbol Enlaces y Audios 
            trvEnlaces.Nodes.Clear()
            LoadLinkNodes(7, Nothing)

            LoadTreeData()
            trvAudios.Nodes.Clear()
            LoadAudioNodes(8, Nothing)
            ' The Tag keeps the found client id, and a failed search resets it to 0.
            lblNomCliente.Tag = dtr("id")
            Label5.Visible = True

            LoadSendHistory()
        Else
            lblNomCliente.Text = "Cliente " & vbCrLf & "NO Localizado..."
            lblNomCliente.Tag = 0
            Label5.Visible = False
        End If

    End Sub


    Private Sub HighlightEmailField(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        sender.BackColor = Color.Yellow
        sender.SelectAll()
    End Sub

    Private Sub OnSearchKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmail.KeyPress
        ' Enter runs the same search as the button.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            SearchClient(cmdBuscarCliente, New System.EventArgs())
        End If
    End Sub

    Private Sub ShowButtonsPanel(sender As Object, e As EventArgs)

        frBotones.Visible = True

    End Sub

    Private Sub DeleteSelectedRecords(sender As Object, e As EventArgs)

        ' Both deletes use ids held in the form fields. The panel opened by ShowButtonsPanel is
        ' then hidden.
        _database.Delete_BD_Local("Historial_Clientes", "id=" & _historialId)
        _database.Delete_BD_Local("consultas", "id=" & _consultaId)

        ClearFields()
        frBotones.Visible = False
    End Sub

    Private Sub ResetEmailHighlight(sender As Object, e As EventArgs) Handles txtEmail.LostFocus
        sender.BackColor = Color.White
    End Sub

    Private Sub OnEmailTextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        ' Hiding the sent notice stops it from lingering after the address changes.
        _greetByEmail = True
        lblMensajeEnviado.Visible = False

    End Sub

    Private Sub OnSolverChecked(sender As Object, e As EventArgs) Handles optSolver.CheckedChanged
        ' Until the form has loaded, switching options never reloads the preview.
        If _hasLoaded = True Then
            ' CheckedChanged also fires on the button being unchecked, so only the newly checked
            ' option reloads the preview.
            If optSolver.Checked = True Then
                _previewMode = "Solver TPV"
                CargarVistaPrevia()
            End If
        End If

    End Sub

    Private Sub OnTpvChecked(sender As Object, e As EventArgs) Handles optTPV.CheckedChanged
        If _hasLoaded = True Then
            ' Same pattern as the Solver option, with its own preview mode.
            If optTPV.Checked = True Then
                _previewMode = "Server TPV"
                CargarVistaPrevia()
            End If
        End If

    End Sub
End Class
