' Backs a help form whose buttons add questions and answers to a tree table, switch between text
' and audio layouts, and search an earlier tree. Every insert is sent twice: first to `_database`,
' then through a separate SQLite connection in ejecutarAzure. After an insert the tree is rebuilt
' from `idPadrePadre`, under the node whose id is in `lblIdPadre.Tag`. The search must run in
' order: BuscarTablaArbolAnterior fills `paternidadAnterior`, LoadAnteriorData loads it into
' `_categoriesDataSet`, and FillTreeNodes builds `trvAnterior`.
Imports Mono.Data.Sqlite

Partial Public Class frmAyuda
    Inherits Form

    ''' <summary>
    ''' Returns True only when the statement affects at least one row. If AbrirConexionNuevo fails,
    ''' nothing runs and the result is False. The outer Using disposes the connection it opened.
    ''' </summary>
    Public Function ejecutarAzure(ByVal consulta As String) As Boolean
        Dim b As Boolean = False
        Dim conexionAzure As SqliteConnection = Nothing

        If AbrirConexionNuevo(conexionAzure) Then
            Using conexionAzure
                Using com As New SqliteCommand(consulta, conexionAzure)

                    If com.ExecuteNonQuery() > 0 Then
                        b = True

                    End If
                End Using
            End Using


        End If


        Return b
    End Function

    ''' <summary>
    ''' Runs only when `ultId` exceeds 1000, and then writes that id to the answer table in both
    ''' stores before the tree row is added.
    ''' </summary>
    Private Sub SubmitAnswer(sender As Object, e As EventArgs) Handles Button6.Click
        Dim ultId As Long = GetParentId()

        If ultId > 1000 Then
            _database.GrabacionBD("INSERT INTO [" & _answerTableName & "] (Id) SELECT " & ultId)

            ejecutarAzure("INSERT INTO [" & _answerTableName & "] (Id) SELECT " & ultId)
        End If

        Dim numeroOrden As Long = GetNextChildId()

        ' The answer row stores no text, only Tipo 0 (SubmitQuestion uses 1) and the order number.
        ' The text reaches RellenaConocimiento together with that same `numeroOrden`.
        Dim consulta As String = "INSERT INTO [" & _treeTableName & "] (Orden,Tipo,padre)  SELECT " & numeroOrden & ",0," & lblIdPadre.Tag

        _database.GrabacionBD(consulta)
        ejecutarAzure(consulta)
        RellenaConocimiento(txtRespuestaCliente.Text, numeroOrden)
        EnviarCorreoPablo(txtRespuestaCliente.Text)
        LoadProgramData()
        trvEnlaces.Nodes.Clear()

        LoadLinkNodes(idPadrePadre, Nothing)

        Panel2.Visible = False
        MsgBox("Se ha insertado una Respuesta", MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1)

    End Sub





    ''' <summary>
    ''' Hides the text-search controls and moves `frTextoAudio` onto `Label14`'s position.
    ''' ShowTextLayout reverses the visibility but leaves that position as it is.
    ''' </summary>
    Private Sub ShowAudioLayout(sender As Object, e As EventArgs) Handles Button16.Click
        cmdCopiarRama.Visible = False
        Button8.Visible = False

        frBotonesTexto.Visible = False

        txtBuscar.Visible = False
        cmdBuscar.Visible = False
        trvEnlaces.Visible = False
        cmdVerAnterior.Visible = False

        Label15.Visible = False

        frTextoAudio.Location = Label14.Location
        frTextoAudio.BringToFront()
        frBotonesAudio.Visible = True
        trvAudios.Visible = True
        Label17.Visible = True
        frTextoAudio.Visible = True


    End Sub

    Private Sub ShowTextLayout(sender As Object, e As EventArgs) Handles Button17.Click
        frBotonesTexto.Visible = True

        txtBuscar.Visible = True
        cmdBuscar.Visible = True
        trvEnlaces.Visible = True
        cmdVerAnterior.Visible = True
        Label15.Visible = True
        Button8.Visible = True
        cmdCopiarRama.Visible = True

        frBotonesAudio.Visible = False
        trvAudios.Visible = False
        Label17.Visible = False
        frTextoAudio.Visible = False
    End Sub

    Private Sub SubmitQuestion(sender As Object, e As EventArgs) Handles Button7.Click
        Dim consulta As String

        ' Doubling single quotes lets the question text sit inside the SQL literal, so "it's"
        ' becomes "it''s".
        consulta = "INSERT INTO [" & _treeTableName & "] (Texto,Tipo,Padre) SELECT '" & Replace(txtPreguntaCliente.Text, "'", "''") & "',1," & lblIdPadre.Tag

        _database.GrabacionBD(consulta)
        ejecutarAzure(consulta)

        EnviarCorreoPablo(txtPreguntaCliente.Text)
        LoadProgramData()
        trvEnlaces.Nodes.Clear()


        LoadLinkNodes(idPadrePadre, Nothing)
        Panel2.Visible = False
        MsgBox("Se ha insertado una Pregunta nueva", MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1)

    End Sub

    ''' <summary>
    ''' Emptying `txtBuscar` before LoadProgramData makes the reload show the unfiltered tree.
    ''' </summary>
    Private Sub ClearSearch(sender As Object, e As EventArgs) Handles Button8.Click
        txtBuscar.Text = ""
        LoadProgramData()
        trvEnlaces.Nodes.Clear()
        LoadLinkNodes(idPadrePadre, Nothing)
        Panel2.Visible = False
    End Sub


    Private Sub ShowSecondaryPanels(sender As Object, e As EventArgs) Handles Button9.Click

        Panel3.Visible = True
        Panel4.Visible = True
    End Sub



    ''' <summary>
    ''' Fires on every visibility change, so showing Panel3 through ShowSecondaryPanels hides both
    ''' buttons, and hiding it shows them again.
    ''' </summary>
    Private Sub SyncButtonsWithPanel(sender As Object, e As EventArgs) Handles Panel3.VisibleChanged
        Button8.Visible = (Panel3.Visible = False)
        cmdCopiarRama.Visible = (Panel3.Visible = False)

    End Sub

    Private Sub RunAnteriorSearch(sender As Object, e As EventArgs) Handles Button10.Click
        ' An empty box does nothing. Otherwise the old nodes are cleared, and the search runs on
        ' the lowercased text.
        If TextBox1.Text.Length > 0 Then
            trvAnterior.Nodes.Clear()
            BuscarTablaArbolAnterior(TextBox1.Text.ToLower)


            LoadAnteriorData()
            FillTreeNodes(idPadrePadre, Nothing)
        End If
    End Sub
    Public Sub BuscarTablaArbolAnterior(ByVal texto As String)

        ' Starts from an empty `paternidadAnterior`, so results never mix with those of an earlier
        ' search.
        _database.GrabacionBD("DELETE * FROM paternidadAnterior")

        Dim consulta As String
        Dim dr As DataTableReader

        consulta = "SELECT * FROM [Arbol] WHERE Texto like '%" & Replace(texto, "'", "''") & "%'"

        dr = _database.ConsultaBD_DataTableReader(consulta)

        While dr.Read

            Dim id As Integer = dr("Id")
            Dim padre As Integer = dr("Padre")
            Dim textoTexto As String = dr("Texto")
            ' A null Tipo is stored as -1.
            Dim tipoElemento As Integer = IIf(IsDBNull(dr("Tipo")), -1, dr("Tipo"))

            Dim consulta2 As String = "INSERT INTO paternidadAnterior (idPadre,Id,Texto,Orden,Tipo) VALUES (" & padre & "," & id & ",'" & Replace(textoTexto, "'", "''") & "'," & 0 & "," & tipoElemento & ")"

            _database.GrabacionBD(consulta2)

            ' Ancestors are followed only from ids above 200, and only for parents not yet copied.
            ' Example: a match with id 350 and parent 210 adds 210; since 210 is above 200, its
            ' parent 5 is added if absent; 5 stops the climb.
            If id > 200 Then
                If ExisteNodoPadreAnterior(padre) = False Then
                    GuardarPadreTablaArbolAnterior(padre)
                End If

            End If

        End While
        dr.Close()
    End Sub


    ''' <summary>
    ''' Looks up by Id only, so a True result means the row was already copied by the search or by
    ''' an earlier climb.
    ''' </summary>
    Public Function ExisteNodoPadreAnterior(ByVal idPadre As Integer) As Boolean
        Dim BuscarDat As DataTableReader
        Dim consulta1 As String
        Dim existe As Boolean = False


        consulta1 = "SELECT * FROM paternidadAnterior where Id=" & idPadre

        BuscarDat = _database.ConsultaBD_DataTableReader(consulta1)

        If BuscarDat.Read Then
            existe = True
        End If
        Return existe
    End Function

    ''' <summary>
    ''' Copies a single Arbol row the same way as BuscarTablaArbolAnterior, then recurses upward
    ''' under the same id &gt; 200 and not-yet-present rules. An id missing from Arbol adds nothing.
    ''' </summary>
    Public Sub GuardarPadreTablaArbolAnterior(ByVal idPadre As Integer)
        Dim dr As DataTableReader
        Dim consulta As String
        consulta = "SELECT * FROM [Arbol] WHERE Id=" & idPadre

        dr = _database.ConsultaBD_DataTableReader(consulta)

        If dr.Read Then

            Dim id As Integer = dr("Id")
            Dim padre As Integer = dr("Padre")

            Dim textoTexto As String = dr("Texto")
            Dim tipoElemento As Integer = IIf(IsDBNull(dr("Tipo")), -1, dr("Tipo"))

            Dim e As String = "INSERT INTO paternidadAnterior (idPadre,Id,Texto,Orden,Tipo) VALUES (" & padre & "," & id & ",'" & Replace(textoTexto, "'", "''") & "'," & 0 & "," & tipoElemento & ")"

            _database.GrabacionBD(e)

            If id > 200 Then
                If ExisteNodoPadreAnterior(padre) = False Then
                    GuardarPadreTablaArbolAnterior(padre)
                End If

            End If
        End If
        dr.Close()

    End Sub


    Private Sub LoadAnteriorData()
        Dim consulta1 As String

        consulta1 = "SELECT * FROM paternidadAnterior"
        Dim sqlDat As New SqliteDataAdapter(consulta1, _database.conexion)
        ' A new DataSet replaces whatever `_categoriesDataSet` held before, and its only table is
        ' `paternidadAnterior`, which FillTreeNodes then reads.
        _categoriesDataSet = New DataSet("arbol")
        _categoriesDataSet.Reset()
        sqlDat.Fill(_categoriesDataSet, "paternidadAnterior")
    End Sub

    Private Sub OnPreviousSearchKeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter runs the same search as Button10.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            RunAnteriorSearch(Button10, Nothing)


        End If
    End Sub


    Private Sub MarkCopyBranch(sender As Object, e As EventArgs) Handles cmdCopiarRama.Click
        ' Only nodes with an id above 200 can be marked. Marking just records the id and turns the
        ' button yellow; no data is copied here.
        If lblIdPadre.Tag > 200 Then
            _copyBranchMarked = True
            _copyBranchId = CInt(lblIdPadre.Tag)
            cmdCopiarRama.BackColor = Color.Yellow
        Else
            MsgBox("No se puede clonar esta rama", MsgBoxStyle.Exclamation)
        End If

    End Sub
End Class
