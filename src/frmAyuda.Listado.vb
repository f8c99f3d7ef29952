Option Strict Off
Imports ConexionBD.ConexionBD
Imports Listados
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when lblIdPadre.Tag is above zero. It builds an UPDATE on the arbol table by
    ''' joining, as plain text, _treeTableName (with single quotes doubled), Posicion, the program
    ''' combo's index, ProgramaArbol, the program-type combo's index and a WHERE clause on Idarbol
    ''' equal to that Tag. SelectedIndex is zero-based, so the first item is stored as 0 and a combo
    ''' with nothing selected gives -1.
    ''' </summary>
    Private Sub SaveNodeProgram(sender As Object, e As EventArgs) Handles Button23.Click
        If lblIdPadre.Tag > 0 Then
            Dim comando As String = "UPDATE arbol SET " & Replace(_treeTableName, "'", "''") & Posicion & cbPrograma.SelectedIndex & ProgramaArbol & cbTipoPrograma.SelectedIndex & "WHERE Idarbol=" & lblIdPadre.Tag
            ' The local write runs first, and the very same command text then goes to
            ' ejecutarAzure, so both targets receive identical SQL.
            _database.GrabacionBD(comando)

            'Registro cambio tipo proceso

            Call ejecutarAzure(comando)

            MsgBox(conArbCarg, vbInformation, titulo)
            ' Program data is reloaded before the link tree is rebuilt. The tree is cleared first
            ' so the rebuilt nodes replace the old ones instead of following them, and it is
            ' rebuilt from 0 here, while SearchClient starts it from 7.
            Call LoadProgramData()


            trvEnlaces.Nodes.Clear()

            LoadLinkNodes(0, Nothing)
            Panel2.Visible = False

        Else
            ' When the Tag is zero or below, nothing is written and no tree is reloaded.
            MsgBox(conArbNoSel, vbInformation, titulo)
        End If
    End Sub

    Private Sub OnAttachClick(sender As Object, e As EventArgs) Handles cmdAdjuntar.Click
        SelectAttachment()
    End Sub

    ''' <summary>
    ''' Opens a file dialog in the application's startup folder with the first filter of filtImagen
    ''' preselected. RestoreDirectory puts the process's current folder back after the dialog
    ''' closes. The chosen full path is kept in cmdAdjuntar.Tag and only its file name is shown in
    ''' lblAdjunto. Cancelling leaves any earlier Tag and label as they were.
    ''' </summary>
    Private Sub SelectAttachment()
        Dim openFile As OpenFileDialog = New OpenFileDialog()

        openFile.Title = opTit
        openFile.InitialDirectory = Application.StartupPath
        openFile.Filter = filtImagen
        openFile.FilterIndex = 1
        openFile.RestoreDirectory = True

        If openFile.ShowDialog() = DialogResult.OK Then
            Dim Lectura As String = openFile.FileName
            If Lectura.Length > 0 Then
                cmdAdjuntar.Tag = Lectura
                'Cargo en pantalla el texto
                lblAdjunto.Text = IO.Path.GetFileName(Lectura)

            End If

        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Builds a sender with lanzFuera and passes casAyu30, the text entidadenvio followed by the
    ''' current tree label, the given message and the employee's nombre to EnviarMensajeSimple.
    ''' </summary>
    Public Sub EnviarCorreoPablo(MensajeEmail As String)
        Dim cEmail As New EnvioEmail.EnviarCorreo(_database, _utilities, lanzFuera)
        Call cEmail.EnviarMensajeSimple(casAyu30, entidadenvio & lblNomArbol.Text, MensajeEmail, _employeePermissions.nombre)

    End Sub

    ''' <summary>
    ''' Reads every row of the query built around _treeTableName and appends one line per row to the
    ''' titu2 file through Agregar_Texto. The first row's Fecha becomes fechaHastaN and the last
    ''' row's becomes fechaDesdeN, so rows with Fecha 300, 200 and 100 give 300 and 100. With no
    ''' rows both stay 0, and the report is still created with 0 and 0.
    ''' </summary>
    Private Sub ExportQuestionsReport(sender As Object, e As EventArgs) Handles Button25.Click
        Dim hayFechaHasta As Boolean = True
        Dim fechaHasta As Long = 0
        Dim fechaHastaN As Long = 0
        Dim fechaDesdeN As Long = 0
        Dim dr As DataTableReader
        'SALVAR LISTADIO


        dr = _database.ConsultaBD_DataTableReader(consulAyuUpdate_Pt1 & Replace(_treeTableName, "'", "''") & consulAyuUpdate_Pt2)

        Dim cPDF As Listados.CrearListadoExternos

        While dr.Read
            ' The Try sits inside the loop, so a row that throws shows its message and reading
            ' goes on with the next row, without recording that row's date if the throw came
            ' first.
            Try
                Dim titu As String = "Enviado el " & dr.Item(descripcionenv) & ": " & ": " & BuildAnswerText(CLng(dr.Item(Fecha)))


                Agregar_Texto(titu2, titu)


                Dim TextIni As String = dr.Item(descripcionenv) & BuildAnswerText(CLng(dr.Item(Fecha)))

                ' BUSCO FECHAS DESDE Y HASTA.
                If hayFechaHasta = True Then
                    fechaHastaN = CLng(dr.Item(Fecha))
                    hayFechaHasta = False
                End If
                fechaDesdeN = CLng(dr.Item(Fecha))

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End While
        ' The reader is closed before the report is created, after all dates have been collected.
        dr.Close()


        cPDF = New Listados.CrearListadoExternos()
        'Llamo
        Call cPDF.CrearListadoPreguntasRespuestas(_database, _utilities, fechaHastaN, fechaDesdeN, _treeTableName)

        MsgBox(salvListad, vbInformation, titulo)

    End Sub


    ''' <summary>
    ''' Holds one tree entry's ids, text and position; programa and tipoPrograma are 0 unless given.
    ''' </summary>
    Public Class Categoria
        Public Sub New(_IdCategoria As Integer, _IdCategoriaPadre As Integer, _Descripcion As String, _Posicion As Integer, _idRespuesta As Integer, _idAudio As Integer, _idTexto As Integer, Optional programa As Integer = 0, Optional tipoPrograma As Integer = 0)
            Me.IdCategoria = _IdCategoria
            Me.IdCategoriaPadre = _IdCategoriaPadre
            Me.Descripcion = _Descripcion
            Me.Posicion = _Posicion
            Me.idRespuesta = _idRespuesta
            Me.idAudio = _idAudio
            Me.idTexto = _idTexto
            Me.programa = programa
            Me.tipoPrograma = tipoPrograma
        End Sub
        Public Property IdCategoria As Integer
        Public Property IdCategoriaPadre As Integer
        Public Property Descripcion As String
        Public Property Posicion As Integer
        Public Property idRespuesta As Integer
        Public Property idAudio As Integer
        Public Property idTexto As Integer
        Public Property programa As Integer
        Public Property tipoPrograma As Integer

    End Class


    ''' <summary>
    ''' Creates the file empty when it is missing, then opens it for appending and writes the text
    ''' as one line. Any error is shown in a message box and not rethrown, so callers such as the
    ''' export loop carry on.
    ''' </summary>
    Public Sub Agregar_Texto(rutaArchivo As String, texto As String)
        Try
            Dim ficheroTexto As IO.StreamWriter

            ' Comprobamos si el archivo ya existe, porque si no existe,
            ' debemos llamar al método CreateText en lugar de AppendText
            If IO.File.Exists(rutaArchivo) = False Then
                ' Creamos el archivo para escribir en él
                ficheroTexto = IO.File.CreateText(rutaArchivo)
                ' Cerramos el archivo
                ficheroTexto.Close()
            End If

            ' Abrimos el archivo. Si estaba creado, indicamos que lo 
            ' abra con AppendText para que agregue texto. 
            ficheroTexto = System.IO.File.AppendText(rutaArchivo)

            ' Escribimos el texto que nos han pasado
            ficheroTexto.WriteLine(texto)
            ' Cerramos el archivo
            ficheroTexto.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks on the header (row -1) and on any column but iBorrar are ignored. After a Yes, the
    ''' row whose key matches the colIdArb3 cell is deleted from tablaArbol and the history grid is
    ''' reloaded so it no longer shows it.
    ''' </summary>
    Private Sub OnHistoryCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridHistEnvios.CellClick
        If e.RowIndex > -1 Then
            If e.ColumnIndex = gridHistEnvios.Columns(iBorrar).Index Then
                If MsgBox(confirmBorr, vbYesNo Or vbQuestion, titulo) = MsgBoxResult.Yes Then
                    _database.Delete_BD_Local(tablaArbol, columIdArbol & igualdad & gridHistEnvios.Rows(e.RowIndex).Cells(colIdArb3).Value)
                    Call LoadSendHistory()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two instances are equal through IEquatable when dll, formulario and boton are all equal.
    ''' VB's And does not short-circuit, so all three strings are compared each time.
    ''' </summary>
    Public Class Permisos
        Implements IEquatable(Of Permisos)

        Public dll As String
        Public formulario As String
        Public boton As String
        Public Sub New(_dll As String, _formulario As String, _boton As String)
            dll = _dll
            formulario = _formulario
            boton = _boton
        End Sub

        Public Overloads Function Equals(other As Permisos) As Boolean Implements IEquatable(Of Permisos).Equals
            If dll = other.dll And formulario = other.formulario And boton = other.boton Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class


End Class
