' Runs a Windows Forms screen for keeping question-and-answer entries. On load it lays out its
' panels, may load one customer row, then fills the answer list and runs a search.
' HandleNewAnswerClick, HandleSaveAnswerClick and HandleCancelClick share the _isNewAnswer flag,
' and all three switch between the selection layout and the edit layout through SetPanelsVisible.
' Saving validates the input, may fetch new ids, writes the answer text in fixed-length chunks and
' then inserts the question row. Every number, SQL fragment and table name comes from
' EmbeddedDataReader or EmbeddedStringReader at fixed offsets.
Imports EmbeddedResources

Partial Public Class frmPrincipal
    Inherits Form

    Dim _employeeAccess As PermisosEmpleado.PermisosEmpleado = New PermisosEmpleado.PermisosEmpleado(CStr(EmbeddedDataReader.ReadInt32(14564)), EmbeddedStringReader.ReadString(36999))
    ''' <summary>
    ''' The connection opens when the form object is created. Every query and insert in this class
    ''' goes through it.
    ''' </summary>
    Dim _database As ConexionBD.ConexionBD = ConexionBD.ConexionBD.AbrirConexion()
    Dim _clientCode As Integer = EmbeddedDataReader.ReadInt32(14568)
    ''' <summary>
    ''' VB runs field initializers in declaration order, so _database is already open when its
    ''' connection is passed here.
    ''' </summary>
    Dim _utilities As Utilidades.Utilidades1 = New Utilidades.Utilidades1(_database.conexion, EmbeddedStringReader.ReadString(37008), EmbeddedStringReader.ReadString(37029), EmbeddedStringReader.ReadString(37050), Application.StartupPath)

    ''' <summary>
    ''' The field initializers have already run by this point, so the layout code can use _database.
    ''' </summary>
    Public Sub New()
        ApplyLayoutAndTheme()
    End Sub

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        _activeInstance = Nothing
    End Sub

    Private Sub HandleCloseClick(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' DialogResult is set before Close so that a caller of ShowDialog receives this value.
        Me.DialogResult = CType(EmbeddedDataReader.ReadInt32(10836), DialogResult)
        Me.Close()
    End Sub

    ''' <summary>
    ''' ClearInputs must run before LoadAllAnswers, because it empties the grid that LoadAllAnswers
    ''' then fills. colorcarPaneles queries the database, so it needs the open connection.
    ''' </summary>
    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        colorcarPaneles()
        ReservedHook()
        ClearInputs()

        ' LoadCustomerInfo reads frFirmasSolver.Visible before the next line sets it, so that read
        ' sees whatever earlier layout calls left.
        If Me._clientCode > EmbeddedDataReader.ReadInt32(10840) Then
            LoadCustomerInfo()
        End If
        frFirmasSolver.Visible = EmbeddedDataReader.ReadInt32(10844) <> 0
        ' For a non-legacy connection the test is a stored flag. For a legacy one it compares
        ' _database.idCliente with a stored value. _isInitialized set here later gates
        ' frFirmasSolver in SetPanelsVisible.
        If If(Not _isLegacyConnection, EmbeddedDataReader.ReadInt32(10852) <> 0, _database.idCliente = EmbeddedDataReader.ReadInt32(10848)) Then
            _isInitialized = EmbeddedDataReader.ReadInt32(10856) <> 0
            frFirmasSolver.Visible = EmbeddedDataReader.ReadInt32(10860) <> 0

            frFirmasSolver.BackColor = System.Drawing.Color.Yellow
        End If
        ApplyLegendColors()
        LoadAllAnswers()
        _animationTarget = txtRespuestaCliente.Location
        SearchPreguntas()
    End Sub

    ''' <summary>
    ''' Builds an inner filter string and wraps it, together with _clientCode, in the customer
    ''' query. The store filter is added only inside the client filter, so a passing tienda with a
    ''' failing idCliente adds nothing.
    ''' </summary>
    Private Sub LoadCustomerInfo()

        Dim strsql As String = EmbeddedStringReader.ReadString(9794)
        If _database.idCliente > EmbeddedDataReader.ReadInt32(10864) Then
            strsql = strsql & EmbeddedStringReader.ReadString(9974) & CStr(_database.idCliente)
            If _database.tienda > EmbeddedDataReader.ReadInt32(10868) Then
                strsql = strsql & EmbeddedStringReader.ReadString(10031) & CStr(_database.tienda)
            End If
        End If

        Dim strConsultaCliente As String = EmbeddedStringReader.ReadString(10082) & strsql & EmbeddedStringReader.ReadString(10420) & CStr(_clientCode)
        If _database.idCliente > EmbeddedDataReader.ReadInt32(10872) Then
            strConsultaCliente = strConsultaCliente & EmbeddedStringReader.ReadString(10606) & CStr(_database.idCliente)
            If _database.tienda > EmbeddedDataReader.ReadInt32(10876) Then
                strConsultaCliente = strConsultaCliente & EmbeddedStringReader.ReadString(10655) & CStr(_database.tienda)
            End If


        End If

        Dim reader As DataTableReader = _database.ConsultaBD_DataTableReader(strConsultaCliente)
        ' Only the first row is used. With no row, the fields are reset to stored defaults.
        If reader.Read Then

            txtEmail.Text = CStr(reader.Item(EmbeddedStringReader.ReadString(10698)))
            ' The two optional name columns are added, each after the same separator, only when
            ' they are not DBNull.
            lblNomCliente.Text = EmbeddedStringReader.ReadString(10709) & reader.Item(EmbeddedStringReader.ReadString(10728)) & IIf(IsDBNull(reader.Item(EmbeddedStringReader.ReadString(10741))), "", EmbeddedStringReader.ReadString(10772) & reader.Item(EmbeddedStringReader.ReadString(10741))) & IIf(IsDBNull(reader.Item(EmbeddedStringReader.ReadString(10779))), "", EmbeddedStringReader.ReadString(10772) & reader.Item(EmbeddedStringReader.ReadString(10779)))

            lblNomCliente.Tag = reader.Item(EmbeddedStringReader.ReadString(10798))
            If frFirmasSolver.Visible Then
                SyncModeOptions(CLng(reader.Item(EmbeddedStringReader.ReadString(10811))))
            End If
        Else

            txtEmail.Text = ""
            lblNomCliente.Text = EmbeddedStringReader.ReadString(10840)
            lblNomCliente.Tag = EmbeddedDataReader.ReadInt32(10880)
        End If
        ' This is set in both branches, so it does not depend on whether a row was found.
        _greetByEmail = EmbeddedDataReader.ReadInt32(10884) <> 0

    End Sub

    ''' <summary>
    ''' The edit panel gets the selection panel's size and location, so changing Visible swaps them
    ''' in place. frOkCancel is right-aligned in frBotones at the help button's height.
    ''' </summary>
    Sub colorcarPaneles()

        frSeleccionRespuesta.Width = Me.ClientSize.Width
        frSeleccionRespuesta.Left = EmbeddedDataReader.ReadInt32(10888)
        frNuevaRespuesta.Size = frSeleccionRespuesta.Size
        frNuevaRespuesta.Location = frSeleccionRespuesta.Location
        frOkCancel.Visible = EmbeddedDataReader.ReadInt32(10892) <> 0
        frOkCancel.Top = cmdAyuda.Top
        frOkCancel.Left = frBotones.Width - frOkCancel.Width
        frOkCancel.BackColor = frBotones.BackColor
        frNuevaRespuesta.BackColor = frSeleccionRespuesta.BackColor

        cmdColorFondo.BackColor = System.Drawing.Color.RoyalBlue
        cmdColorFondo.ForeColor = System.Drawing.Color.White
        cmdColorLetra.BackColor = System.Drawing.Color.Transparent
        cmdColorLetra.ForeColor = System.Drawing.Color.RoyalBlue
        _respuestaActual = GetDefaultAnswer()
        lblTitRespuesta.Text = EmbeddedStringReader.ReadString(10883) & _respuestaActual
        ' cmdAyuda and cmdYoutube are assigned again after this call, which overrides what
        ' SetPanelsVisible set for them.
        Me.SetPanelsVisible(EmbeddedDataReader.ReadInt32(10896) <> 0)
        cmdAyuda.Visible = EmbeddedDataReader.ReadInt32(10900) <> 0
        cmdYoutube.Visible = EmbeddedDataReader.ReadInt32(10904) <> 0
        ' Both buttons share one spot, and the _databaseKind check below picks their final
        ' visibility.
        cmdYoutube.Location = cmdAyuda.Location


        If _databaseKind = EmbeddedStringReader.ReadString(114) Then
            cmdAyuda.Visible = EmbeddedDataReader.ReadInt32(10916) <> 0
            cmdYoutube.Visible = EmbeddedDataReader.ReadInt32(10920) <> 0
        End If
    End Sub

    Private Sub HandleYoutubeClick(sender As Object, e As EventArgs) Handles cmdYoutube.Click
        Process.Start(EmbeddedStringReader.ReadString(10910))
    End Sub

    ''' <summary>
    ''' Returns the first row's column, or an empty string when there is no row or the value is
    ''' DBNull.
    ''' </summary>
    Private Function GetDefaultAnswer() As String

        Dim Responsable As String = ""
        Dim consultaResponsable As String = EmbeddedStringReader.ReadString(10997)
        Dim reader As DataTableReader = _database.ConsultaBD_DataTableReader(consultaResponsable)
        If reader.Read Then
            Responsable = CStr(IIf(IsDBNull(reader.Item(EmbeddedStringReader.ReadString(10728))), "", reader.Item(EmbeddedStringReader.ReadString(10728))))
        End If
        Return Responsable
    End Function

    Private Sub ClearInputs()

        txtBuscaRespuesta.Text = ""
        txtBuscaRespuesta.Text = ""
        txtPreguntaCliente.Text = ""
        txtRespuestaCliente.Text = ""
        gridRespuestas.Rows.Clear()
    End Sub

    Private Sub HandleSearchKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscaRespuesta.KeyPress
        ' When the key matches the stored character code, the search handler runs as if
        ' cmdBuscarRespuesta had been clicked.
        If e.KeyChar = System.Convert.ToChar(EmbeddedDataReader.ReadInt32(10924)) Then

            HandleSearchClick(cmdBuscarRespuesta, EventArgs.Empty)
        End If
    End Sub

    Private Sub HandleNewAnswerClick(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' HandleSaveAnswerClick requests new ids only while _isNewAnswer is set, so this flag,
        ' set here and reset by HandleCancelClick, gates that step.
        _isNewAnswer = EmbeddedDataReader.ReadInt32(10928) <> 0
        Me.SetPanelsVisible(EmbeddedDataReader.ReadInt32(10932) <> 0)
        txtPregunta.Text = ""
        txtRespuesta.Text = ""
        txtPregunta.Focus()
    End Sub

    Private Sub HandleCancelClick(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        SetPanelsVisible(EmbeddedDataReader.ReadInt32(10936) <> 0)

        _isNewAnswer = EmbeddedDataReader.ReadInt32(10940) <> 0
    End Sub


    ''' <summary>
    ''' frNuevaRespuesta and frOkCancel follow the argument directly. Every other control is shown
    ''' when the argument as 0 or 1 equals its own stored value, which ties each one to one of the
    ''' two modes. For example, True becomes 1, so frSeleccionRespuesta shows only if its stored
    ''' value is 1.
    ''' </summary>
    Private Sub SetPanelsVisible(cCambiosRespuesta As Boolean)
        frSeleccionRespuesta.Visible = (If(cCambiosRespuesta, 1, 0) = EmbeddedDataReader.ReadInt32(10944))
        frNuevaRespuesta.Visible = cCambiosRespuesta
        frOkCancel.Visible = cCambiosRespuesta

        ' frFirmasSolver changes here only when both _isLegacyConnection and _isInitialized are
        ' set.
        If _isLegacyConnection And _isInitialized Then frFirmasSolver.Visible = (If(cCambiosRespuesta, 1, 0) = EmbeddedDataReader.ReadInt32(10948))

        ' This is the same _databaseKind test as in colorcarPaneles, so each mode toggles only one
        ' of the two buttons that share a spot.
        If _databaseKind = EmbeddedStringReader.ReadString(114) Then
            cmdYoutube.Visible = (If(cCambiosRespuesta, 1, 0) = EmbeddedDataReader.ReadInt32(10960))
        Else
            cmdAyuda.Visible = (If(cCambiosRespuesta, 1, 0) = EmbeddedDataReader.ReadInt32(10964))
        End If
        cmdNuevo.Visible = (If(cCambiosRespuesta, 1, 0) = EmbeddedDataReader.ReadInt32(10968))
        cmdSalir.Visible = (If(cCambiosRespuesta, 1, 0) = EmbeddedDataReader.ReadInt32(10972))
    End Sub

    Private Sub HighlightQuestionBox(sender As Object, e As EventArgs) Handles txtPregunta.GotFocus
        txtPregunta.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub ResetQuestionBoxColor(sender As Object, e As EventArgs) Handles txtPregunta.LostFocus
        txtPregunta.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub HandleBoldClick(sender As Object, e As EventArgs) Handles cmdNegrita.Click

    End Sub

    Private Sub HandleUnderlineClick(sender As Object, e As EventArgs) Handles cmdSubrayado.Click

    End Sub

    Private Sub ReservedHook()

    End Sub

    Private Sub HandleAdjustClick(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub HandleSaveAnswerClick(sender As Object, e As EventArgs) Handles cmdGuardar.Click

        Dim Codigo_Correspondencia As Long
        Dim CodArbolRegeneracion As Long

        ' ValidateAnswerInputs shows its own message, so the save stops here without writing
        ' anything.
        If ValidateAnswerInputs() = False Then Exit Sub


        If _isNewAnswer Then
            Codigo_Correspondencia = GetNextRespuestaId()
            CodArbolRegeneracion = GetNextPreguntaId()
        End If


        ' The chunks are written before the question row, and both share CodArbolRegeneracion.
        ' When _isNewAnswer is False, both ids keep their Long default of 0.
        SaveAnswerInChunks(txtRespuesta.Text, CodArbolRegeneracion)


        ' The question text has its single quotes doubled so it stays inside its SQL string
        ' literal. The ids are numbers turned to text.
        Dim Txtsql As String = EmbeddedStringReader.ReadString(11096) & CStr(Codigo_Correspondencia) & EmbeddedStringReader.ReadString(11111)
        Txtsql = Txtsql & EmbeddedStringReader.ReadString(38264) & Replace(txtPregunta.Text, "'", "''") & EmbeddedStringReader.ReadString(11111)
        Txtsql = Txtsql & EmbeddedStringReader.ReadString(38283) & CStr(CodArbolRegeneracion) & EmbeddedStringReader.ReadString(11111)

        _database.Insert_BD_Local(EmbeddedStringReader.ReadString(38310), Txtsql, "")

        ' ClearInputs also empties the grid, so LoadAllAnswers refills it from the database.
        ClearInputs()
        ' LoadAllAnswers runs while _isNewAnswer is still set. The HandleCancelClick call after
        ' it hides the edit panels and resets the flag, so these two steps must stay in this
        ' order.
        If _isNewAnswer Then LoadAllAnswers()
        HandleCancelClick(cmdCancelar, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Splits the answer into pieces of a stored length and inserts one row per piece. Each row
    ''' holds the shared vCodArbolRegeneracion, the piece text and a sequence number.
    ''' </summary>
    Private Sub SaveAnswerInChunks(vRespuesta As String, vCodArbolRegeneracion As Long)

        Dim Lenght_Cortes_Respuesta As Integer = EmbeddedDataReader.ReadInt32(10976)

        Dim Numero_Cortes_Real As Integer = EmbeddedDataReader.ReadInt32(10980)
        Dim vTxtsql As String = ""
        Dim i As Integer = EmbeddedDataReader.ReadInt32(10984)
        ' Answers not longer than the stored threshold produce no chunk rows.
        If Len(vRespuesta) > EmbeddedDataReader.ReadInt32(10988) Then

            ' The chunk count is the quotient, plus a stored adjustment when the remainder passes
            ' a stored threshold. In the Else branch the quotient is converted directly, so 300
            ' characters at a chunk length of 100 give 3.
            If Len(vRespuesta) Mod Lenght_Cortes_Respuesta > EmbeddedDataReader.ReadInt32(10992) Then
                Numero_Cortes_Real = CInt(Val(Len(vRespuesta) / Lenght_Cortes_Respuesta + EmbeddedDataReader.ReadDouble(10996)))
            Else
                Numero_Cortes_Real = CInt(Val(Len(vRespuesta) / Lenght_Cortes_Respuesta))
            End If


            Dim kNumeroCortes As Integer = Numero_Cortes_Real - EmbeddedDataReader.ReadInt32(11004)

            ' Each pass computes the piece's start as the chunk length times i plus a stored
            ' offset. For example, a chunk length of 100 and i = 2 give 200 plus that offset.
            For i = EmbeddedDataReader.ReadInt32(11008) To kNumeroCortes Step EmbeddedDataReader.ReadInt32(11020)

                vTxtsql = EmbeddedStringReader.ReadString(11096) & CStr(vCodArbolRegeneracion) & EmbeddedStringReader.ReadString(11111)
                ' Mid is 1-based and returns only the characters that remain, so the final chunk
                ' can be shorter than Lenght_Cortes_Respuesta. Spaces at each chunk's edges are kept,
                ' so the joined chunks give the answer back.
                vTxtsql = vTxtsql & EmbeddedStringReader.ReadString(11114) & Replace(Mid(vRespuesta, Lenght_Cortes_Respuesta * i + EmbeddedDataReader.ReadInt32(11012), Lenght_Cortes_Respuesta), "'", "''") & EmbeddedStringReader.ReadString(11111)

                ' The sequence number stored with each piece is i plus a stored amount, which
                ' keeps the pieces in order.
                vTxtsql = vTxtsql & EmbeddedStringReader.ReadString(11135) & CStr(i + EmbeddedDataReader.ReadInt32(11016)) & EmbeddedStringReader.ReadString(11111)
                _database.Insert_BD_Local(EmbeddedStringReader.ReadString(32273), vTxtsql, "")

            Next i

        End If
    End Sub

    ''' <summary>
    ''' The question is checked first. If it is too short, only its message is shown and the answer
    ''' is not checked. The result changes from its stored default only when both lengths pass their
    ''' thresholds.
    ''' </summary>
    Function ValidateAnswerInputs() As Boolean

        Dim ValidadoPreguntaRespuesta As Boolean = EmbeddedDataReader.ReadInt32(11024) <> 0
        If txtPregunta.Text.Length > EmbeddedDataReader.ReadInt32(11028) Then
            If txtRespuesta.Text.Length > EmbeddedDataReader.ReadInt32(11032) Then
                ValidadoPreguntaRespuesta = EmbeddedDataReader.ReadInt32(11036) <> 0
            Else
                MsgBox(EmbeddedStringReader.ReadString(38349), CType(EmbeddedDataReader.ReadInt32(11040), MsgBoxStyle))
            End If
        Else
            MsgBox(EmbeddedStringReader.ReadString(38414), CType(EmbeddedDataReader.ReadInt32(11044), MsgBoxStyle))
        End If

        Return ValidadoPreguntaRespuesta
    End Function
End Class
