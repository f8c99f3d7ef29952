' The partial form decides which product family the help preview shows (Solver, TPV or Gratisoft)
' and manages answers stored against a knowledge tree. SelectProgramOption turns a program code
' and description into a preview mode and a category, then ticks the matching radio button, and
' that button's CheckedChanged handler reloads the preview. Selecting a tree node fills the
' question, answer and text boxes from the node's Categoria tag. Stored answers are read with
' GetAnswerText and written by RellenaConocimiento in the same table. Handlers act only once the
' _hasLoaded or _selectionHandled flags are set, so events raised during setup are ignored.
Imports Utilidades
Imports ConexionBD.ConexionBD
Imports PermisosEmpleado
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing


Partial Public Class frmAyuda
    Inherits Form

    Friend WithEvents optGratisoft As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' The handler acts only after the form has loaded and only when the button becomes checked.
    ''' Switching radio buttons therefore reloads the preview once, not once for each button.
    ''' </summary>
    Private Sub OnGratisoftChecked(sender As Object, e As EventArgs) Handles optGratisoft.CheckedChanged
        If _hasLoaded Then
            If optGratisoft.Checked Then
                _previewMode = "Gratisoft"
                CargarVistaPrevia()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The code first guesses a mode from the code. A description longer than five characters then
    ''' overrides both the mode and the category. For example, 6149 with "abc" leaves "TPV", but the
    ''' same code with "Panda Antivirus" gives "Solver" and the Antivirus category, because neither
    ''' "tpv" nor "gratisoft" appears.
    ''' </summary>
    Private Sub SelectProgramOption(cod As Long, texto As String)

        If _hasLoaded Then
            ' Codes that assign nothing here leave _previewMode at its previous value.
            Select Case cod
                Case 6144
                    Me._previewMode = "Solver"
                Case 6145
                    Me._previewMode = "Solver"
                Case 6146
                    Me._previewMode = "Solver"
                Case 6147
                    Me._previewMode = "Solver"
                Case 6148
                    Me._previewMode = "Solver"
                Case 6149
                    Me._previewMode = "TPV"
                Case 6150
                    Me._previewMode = "Solver"
                Case 6151
                    Me._previewMode = "Solver"
                Case 6152
                    Me._previewMode = "Solver"
                Case 6153
                    Me._previewMode = "Solver"
                Case 6154
                Case 6156
                    Me._previewMode = "Solver"
                Case 6157
                    Me._previewMode = "Solver"
                Case 6158
                    Me._previewMode = "Solver"
                Case 6159
                    Me._previewMode = "Solver"
                Case 6160
                    Me._previewMode = "TPV"
                Case 6161
                    Me._previewMode = "TPV"
                Case 6162
                    Me._previewMode = "TPV"
                Case 6163
                    Me._previewMode = "TPV"
                Case 6164
                    Me._previewMode = "TPV"
                Case 6165
                    Me._previewMode = "Solver"
                Case 6166
                    Me._previewMode = "TPV"
                Case 6167
                    Me._previewMode = "TPV"
                Case 6168
                    Me._previewMode = "TPV"
                Case 6169
                    Me._previewMode = "TPV"
                Case 6170
                    Me._previewMode = "TPV"
                Case 6171
                    Me._previewMode = "TPV"
                Case 6172
                    Me._previewMode = "TPV"
                Case Else
            End Select

            If texto.Length > 5 Then
                _programDescription = texto
                If texto.ToLower.Contains("tpv") Then
                    Me._previewMode = "TPV"
                ElseIf texto.ToLower.Contains("gratisoft") Then
                    Me._previewMode = "Gratisoft"
                Else
                    Me._previewMode = "Solver"
                End If
                ' Comparisons use the lowercased description, so case does not matter. The checks
                ' run in order, so text matching several keywords takes the first category. Each
                ' keyword matches as a substring anywhere in the text.
                If _programDescription.ToLower.Contains("antivirus") Or
                        _programDescription.ToLower.Contains("panda") Or
                        _programDescription.ToLower.Contains("avg") Then
                    _selectedCategoryId = AyudasTipoProgramas.Antivirus
                ElseIf _programDescription.ToLower.Contains("dos") Or
                        _programDescription.ToLower.Contains("seguridad") Or
                        _programDescription.ToLower.Contains("cuatro") Then
                    _selectedCategoryId = AyudasTipoProgramas.Seguridad
                ElseIf _programDescription.ToLower.Contains("crm") Then
                    _selectedCategoryId = AyudasTipoProgramas.CRM
                ElseIf _programDescription.ToLower.Contains("gestiones") Then
                    _selectedCategoryId = AyudasTipoProgramas.GestionesInternas
                Else
                    _selectedCategoryId = AyudasTipoProgramas.Desconocido

                End If

            End If
            ' Setting Checked raises that button's CheckedChanged. Any mode other than Solver or
            ' Gratisoft, including TPV, ticks optTPV.
            If _previewMode = "Solver" Then
                optSolver.Checked = True
            ElseIf _previewMode = "Gratisoft" Then
                optGratisoft.Checked = True
            Else
                optTPV.Checked = True

            End If

        End If

    End Sub

    Private Sub OpenMaterialEditor(sender As Object, e As EventArgs)
        ' The editor is looked for next to the running executable. If it is not there, a critical
        ' message box appears instead of a launch.
        If File.Exists(Application.StartupPath & "\EditarMaterial.exe") Then

            Process.Start(Application.StartupPath & "\EditarMaterial.exe")
        Else
            MsgBox("El programa EditarMaterial.exe no se encuentra en " & Application.StartupPath & ". Error." & vbCrLf & vbCrLf &
                              "Póngase en contacto con soporte@empresa.example para poder solventarlo.", vbCritical, "Informando de Errores")

        End If
    End Sub

    Private Sub ResetView()

    End Sub

    ''' <summary>
    ''' Returns True only when the text is longer than five characters and contains a colon. The
    ''' part before the first colon must also contain "Programa" followed by more than four
    ''' characters. For example, "Programa Alfa: x" gives " Alfa", which has length 5, so the result
    ''' is True.
    ''' </summary>
    Private Function HasProgramLabel(Respuesta As String) As Boolean

        HasProgramLabel = False

        If Respuesta.Length > 5 Then
            If Respuesta.Contains(":") Then
                Dim respuestasplitaux = Split(Respuesta, ":")(0)
                If respuestasplitaux.Contains("Programa") Then
                    If Trim(Split(respuestasplitaux, "Programa")(1).Length) > 4 Then
                        HasProgramLabel = True
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Filters by solicitud, then by client when idCliente is positive. The store filter is added
    ''' only inside that client branch. ProgramaTipoPrograma from every matching row is concatenated
    ''' in solicitud order, and the result is "" when nothing matches.
    ''' </summary>
    Private Function GetAnswerText(Respuesta As Long) As String

        GetAnswerText = ""

        Dim Sql = "select " & _answerTableName & ".ProgramaTipoPrograma, " & _answerTableName & ".solicitud from " & _answerTableName & " where " & _answerTableName & ".solicitud=" & Respuesta
        If _database.idCliente > 0 Then
            Sql = Sql & " and " & _answerTableName & ".idCliente=" & _database.idCliente
            If _database.tienda > 0 Then
                Sql = Sql & " and " & _answerTableName & ".tienda=" & _database.tienda
            End If
        End If
        Sql = Sql & " order by " & _answerTableName & ".solicitud"

        Dim tabla = _database.ConsultaBD_DataTableReader(Sql)
        While tabla.Read
            GetAnswerText = GetAnswerText & tabla("ProgramaTipoPrograma")
        End While

    End Function

    ''' <summary>
    ''' Stores the text of an answer in the answer table of the tree under its id, as
    ''' GetAnswerText reads it back.
    ''' </summary>
    Private Sub RellenaConocimiento(texto As String, id As Long)
        ' The row stores the current client and store, so GetAnswerText's filters find it again
        ' under the same id.
        Dim insertar As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO [" & _answerTableName & "] (solicitud, ProgramaTipoPrograma, idCliente, tienda) VALUES (@id, @texto, @cliente, @tienda)", _database.conexion)
        insertar.Parameters.AddWithValue("@id", id)
        insertar.Parameters.AddWithValue("@texto", texto)
        insertar.Parameters.AddWithValue("@cliente", _database.idCliente)
        insertar.Parameters.AddWithValue("@tienda", _database.tienda)
        insertar.ExecuteNonQuery()
    End Sub

    Private Sub OnCategorySelected(sender As Object, e As TreeViewEventArgs) Handles trvEnlaces.AfterSelect

        ' While _selectionHandled is False, a selection is skipped. The assignment at the end of
        ' the method then sets the flag, so later selections are handled.
        If _selectionHandled = True Then

            ClearFields()

            ' The node's Tag must hold a Categoria. Its ids are copied into control Tags so other
            ' handlers can read them back from the controls.
            Dim v As Categoria = e.Node.Tag

            lblIdPadre.Tag = v.IdCategoria
            txtPreguntaCliente.Tag = v.IdCategoria
            txtRespuestaCliente.Tag = v.idRespuesta
            txtRespuestaTexto.Tag = v.idTexto


            ' An idTexto of zero or less means the node has no linked text, so the box is cleared
            ' instead.
            If v.idTexto > 0 Then
                txtRespuestaTexto.Text = BuildAnswerText(v.idTexto)
            Else
                txtRespuestaTexto.Text = ""
            End If
            txtPreguntaCliente.Text = e.Node.Text
            txtRespuestaCliente.Text = GetAnswerText(v.idRespuesta)
            ' Dark red text shows that the node already has a stored answer, and black shows that
            ' it has none.
            If txtRespuestaCliente.Text.Length > 0 Then
                txtRespuestaCliente.ForeColor = Color.DarkRed

            Else
                txtRespuestaCliente.ForeColor = Color.Black

            End If

            ' Both indexes come straight from the Categoria and must be valid positions in the
            ' combo lists.
            cbPrograma.SelectedIndex = v.programa
            cbTipoPrograma.SelectedIndex = v.tipoPrograma

            frTextoAudio.Visible = True

            ' This runs once per marked change, because _copyBranchMarked is reset right after.
            If _copyBranchMarked = True Then
                ' The same SQL is sent to GrabacionBD and to ejecutarAzure. Afterwards the search
                ' is reset through ClearSearch and cmdCopiarRama's marking colour is cleared.
                Dim sql = "select * from " & _treeTableName & " where idCategoria=" & v.IdCategoria & " and idTipoPrograma=" & _copyBranchId
                _database.GrabacionBD(sql)
                ejecutarAzure(sql)
                _copyBranchMarked = False

                MsgBox("Categoria de recursos actualizada correctamente. ", vbInformation, addSignature)
                ClearSearch(Button8, EventArgs.Empty)
                cmdCopiarRama.BackColor = Color.White

            End If


        End If

        _selectionHandled = True
    End Sub

End Class
