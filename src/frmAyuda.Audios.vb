' Stores, loads and speaks the text-to-speech audio entries of the help form, kept in the first
' table listed in the connection settings. A save goes through ejecutarComando, which inserts a
' new row or updates the current one, re-points linked rows and rebuilds the audio tree.
' EjecutarConsulta fills the editor from the row whose Numero matches txtIdAudio.Tag. Each
' database method opens its own connection through AbrirConexionNuevo. txtIdAudio.Tag carries the
' current record number between calls, with 0 meaning a new entry.
Imports Mono.Data.Sqlite
Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the SQL statement changes at least one row. On success the new number
    ''' is written back to both txtIdAudio.Text and Tag, so the next save takes the update branch.
    ''' </summary>
    Function ejecutarComando() As Boolean
        Dim res As Boolean = False
        Dim cn As SqliteConnection = Nothing
        Dim tab As String = classConexion.tablas.numeroTabla(0)
        If AbrirConexionNuevo(cn) Then
            Using cn

                Dim cadenaID As String = "select max(ID) from "

                Dim valor As Double = 0
                Dim comando As String = ""


                Dim numero As Long = 0
                ' The category selected in the tree becomes the row's Origen value.
                _audioOrigin = _selectedCategoryId

                ' A Tag of 0 means nothing has been saved yet, so a new ID is generated.
                If txtIdAudio.Tag = 0 Then
                    numero = ObtenerMaximoRespuestaAltavoz()
                    ' Valor is always 0 here. The date uses the current culture's general "G"
                    ' pattern, so the stored text varies by locale.
                    comando = "insert into " & tab & "(ID,Origen, Fecha, Valor, RefSup, Boton, TiposPrograma, Mensaje, TextoAudio) Values(" & numero & "," & _audioOrigin & ",'" & DateTime.Now.ToString("G") & "'," & valor & ",'" & cadenaID & "','" & cmbBoton.Text.Replace("'", "''") & "','" & cmbTipoPrograma.Text.Replace("'", "''") & "','" & txtMensaje.Text.Replace("'", "''") & "','" & txtTextoAudio.Text.Replace("'", "''") & "')"

                Else
                    numero = txtIdAudio.Tag
                    comando = "update " & tab & " set TextoAudio='" & txtTextoAudio.Text.Replace("'", "''") & "', Valor=" & valor & ", Origen='" & _audioOrigin & "', RefSup='" & cadenaID & "', Boton='" & cmbBoton.Text.Replace("'", "''") & "', Mensaje='" & txtMensaje.Text.Replace("'", "''") & "', TiposPrograma='" & cmbTipoPrograma.Text.Replace("'", "''") & "' where Numero=" & numero
                End If


                Using insertCmd As New SqliteCommand(comando, cn)
                    If insertCmd.ExecuteNonQuery > 0 Then
                        Dim idMensaje As Long
                        If Long.TryParse(txtMensaje.Text, idMensaje) Then
                            ' When Mensaje is numeric, rows in the _condicionArbol table that
                            ' pointed at that ID, and whose text matches the previous text held in
                            ' txtTextoAudio.Tag, are moved to the saved number. For example,
                            ' Mensaje "15" and a saved number of 42 change ID 15 to 42 on those
                            ' rows.
                            _database.GrabacionBD("update " & _condicionArbol & " set ID=" & numero & " where ID=" & idMensaje & " and  TextoAudio='" & Convert.ToString(txtTextoAudio.Tag).Replace("'", "''") & "'")
                        End If
                        res = True
                        txtIdAudio.Text = numero
                        txtIdAudio.Tag = numero
                        ' The tree data is rebuilt before the nodes are cleared and reloaded, so
                        ' the new or changed entry appears.
                        LoadTreeData()
                        trvAudios.Nodes.Clear()
                        LoadAudioNodes(2, Nothing)
                    End If
                End Using
            End Using
        End If

        Return res
    End Function

    ''' <summary>
    ''' Returns one more than the largest ID. It returns 1 when the table is empty, because the null
    ''' max becomes 0, and 0 when the connection fails. For example, a max of 41 gives 42.
    ''' </summary>
    Function ObtenerMaximoRespuestaAltavoz() As Long
        Dim numero As Long = 0
        Dim conex As SqliteConnection = Nothing
        Dim tabl As String = classConexion.tablas.numeroTabla(0)


        If AbrirConexionNuevo(conex) Then
            Dim cns As String = "Select max(ID) from " & tabl
            Dim OleDA As New SqliteDataAdapter(cns, conex)
            Dim myTable As New DataTable
            OleDA.Fill(myTable)
            ' The data is already copied into myTable, so the connection is closed before reading.
            conex.Dispose()

            Dim myDataReader As DataTableReader = myTable.CreateDataReader

            If myDataReader.Read Then
                numero = (IIf(IsDBNull(myDataReader("Column1")), 0, myDataReader("Column1")))
                numero = numero + 1
            End If

            myDataReader.Close()

        End If
        Return numero

    End Function
    ''' <summary>
    ''' Returns the stored TextoAudio and, as a side effect, fills the type, button and message
    ''' controls. It returns "" and leaves those controls untouched when no row matches.
    ''' </summary>
    Public Function EjecutarConsulta() As String
        Dim res As String = ""

        Dim conex As SqliteConnection = Nothing
        Dim tabla As String = classConexion.tablas.numeroTabla(0)

        If AbrirConexionNuevo(conex) Then

            Dim cadena As String = "select * from " & tabla & " where Numero=" & txtIdAudio.Tag

            Dim adaptador As New SqliteDataAdapter(cadena, conex)
            Dim myTable As New DataTable
            adaptador.Fill(myTable)
            conex.Dispose()

            Dim myDataReader As DataTableReader = myTable.CreateDataReader
            If myDataReader.Read Then

                res = IIf(IsDBNull(myDataReader("TextoAudio")), "", myDataReader("TextoAudio"))

                cmbTipoPrograma.Text = (IIf(IsDBNull(myDataReader("TiposPrograma")), "", myDataReader("TiposPrograma")))
                cmbBoton.Text = (IIf(IsDBNull(myDataReader("Boton")), "", myDataReader("Boton")))
                txtMensaje.Text = (IIf(IsDBNull(myDataReader("Mensaje")), "", myDataReader("Mensaje")))
            End If

            myDataReader.Close()
        End If

        Return res
    End Function

    ''' <summary>
    ''' Assigns a new connection to the caller's variable even when opening fails, so the caller
    ''' owns it and must dispose it. A failure shows the exception text and returns False.
    ''' </summary>
    Function AbrirConexionNuevo(ByRef conexion As SqliteConnection) As Boolean

        Dim CadenaConexion As String = classConexion.conexionGeneral.conexion
        conexion = New SqliteConnection(CadenaConexion)
        Dim res As Boolean = True
        Try
            conexion.Open()

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Information)
            res = False
        End Try


        Return res
    End Function

    Private Sub OnPlayTextClick(sender As Object, e As EventArgs) Handles cmdEscuchaPreliminar.Click

        If txtTextoAudio.Text.Length > 0 Then
            ReproducirTexto(txtTextoAudio.Text)
        Else
            MsgBox("No hay nada que reproducir", MsgBoxStyle.Information)

            txtTextoAudio.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Speaks synchronously, so the form waits until playback ends. The synthesizer is disposed
    ''' after each call.
    ''' </summary>
    Public Sub ReproducirTexto(_texto As String)

        Using vozSintetizada As Speech.Synthesis.SpeechSynthesizer = New Speech.Synthesis.SpeechSynthesizer
            vozSintetizada.SelectVoice("Microsoft Helena Desktop")
            If cmbVelocidad.Text.Length > 0 Then
                ' The rate comes from cmbVelocidad, which cargarcombos fills with 7 to 9.
                ' Non-numeric text typed into the box makes CInt throw.
                vozSintetizada.Rate = (CInt(cmbVelocidad.Text))
            End If


            vozSintetizada.Speak(_texto)
        End Using


    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles cmdGrabarTextoAudio.Click
        ' The non-short-circuit And evaluates all four checks, and every field must be non-empty
        ' before saving.
        If txtTextoAudio.Text.Length > 0 And cmbBoton.Text.Length > 0 And cmbTipoPrograma.Text.Length > 0 And txtMensaje.Text.Length > 0 Then
            If ejecutarComando() Then

                MsgBox("Se grabó el audio.", MsgBoxStyle.Information)

            Else

                MsgBox("No se ha podido grabar audio.", MsgBoxStyle.Information)

            End If
        Else
            MsgBox("Debe introducir el texto, el boton, el tipo y el mensaje del audio", MsgBoxStyle.Information)
            txtTextoAudio.Focus()
        End If

    End Sub

    Private Sub OnShowAudioClick(sender As Object, e As EventArgs) Handles Button11.Click, Button28.Click
        MostrarAudio()

    End Sub
    Public Sub MostrarAudio()
        ' The panel is placed where Label14 sits and brought to the front so it overlays the other
        ' controls.
        frTextoAudio.Location = Label14.Location
        frTextoAudio.BringToFront()
        frTextoAudio.Visible = True
        txtTextoAudio.Focus()
    End Sub


    ''' <summary>
    ''' The button list copies only the top-level nodes of trvAudios, so it must run after the tree
    ''' is loaded.
    ''' </summary>
    Public Sub cargarcombos()
        Dim nodo As TreeNode
        cmbBoton.Items.Clear()
        For Each nodo In trvAudios.Nodes
            cmbBoton.Items.Add(nodo.Text)
        Next

        cmbTipoPrograma.Items.Clear()
        ' Categories 0 and 1 get the same program-type list. Any other category gets only a blank
        ' entry.
        Select Case _selectedCategoryId
            Case 0
                cmbTipoPrograma.Items.Add("")
                cmbTipoPrograma.Items.Add("Uno")
                cmbTipoPrograma.Items.Add("Dos")
                cmbTipoPrograma.Items.Add("")
            Case 1
                cmbTipoPrograma.Items.Add("")
                cmbTipoPrograma.Items.Add("Uno")
                cmbTipoPrograma.Items.Add("Dos")
                cmbTipoPrograma.Items.Add("")
            Case Else
                cmbTipoPrograma.Items.Add("")
        End Select

        cmbVelocidad.Items.Clear()
        ' These speed values feed SpeechSynthesizer.Rate, which accepts -10 to 10.
        For i = 7 To 9
            cmbVelocidad.Items.Add(i)
        Next

    End Sub


    Private Sub OnHideAudioClick(sender As Object, e As EventArgs) Handles cmdCerrarAudio.Click
        frTextoAudio.Visible = False

    End Sub

    Private Sub OnCopyIdClick(sender As Object, e As EventArgs) Handles Button12.Click
        If txtIdAudio.Text.Length > 0 Then
            System.Windows.Forms.Clipboard.SetText(txtIdAudio.Text)
        End If
    End Sub

    ''' <summary>
    ''' Passes each key and the sender control to Comprobaciones.textoNumericoDosDecimales. It has
    ''' no Handles clause, so it runs only if attached elsewhere.
    ''' </summary>
    Private Sub OnVelocityKeyPress(sender As Object, e As KeyPressEventArgs)
        Dim dato As New Comprobaciones.Comprobaciones
        dato.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub

End Class
