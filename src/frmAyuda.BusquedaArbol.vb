Imports Mono.Data.Sqlite
Imports System.IO
Imports EnvioEmail.EnvioEmail

Partial Public Class frmAyuda

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies every Ayuda row for the current client whose display text contains texto into
    ''' ArbolAyuda, then climbs each match's parent chain so the copied tree keeps its ancestors.
    ''' For example, a match with node 12 and parent 5, where node 5 has parent 0, inserts 12, then
    ''' 5, and stops at 0.
    ''' </summary>
    Public Sub BuscarTablaArbol(ByVal texto As String)

        Dim Consulta As String
        Dim trAyuda As DataTableReader
        Dim idAyuda As Integer
        Dim idCategoria As Integer
        Dim idTematica As Integer
        Dim idContrato As Integer
        Dim Titulo As String

        Dim NumeroDeNodo As Integer
        Dim NodoPadre As Integer

        Dim sentencia As String

        ' Consultas para la tabla de arbol

        _database.GrabacionBD("PRAGMA foreign_keys=on")

        ' Single quotes in texto are doubled so they cannot end the LIKE literal. _treeTableName
        ' is joined unquoted as the idCliente value. An empty texto gives LIKE '%%', which matches
        ' every row of the client.
        Consulta = "SELECT NumeroDeNodo, NodoPadre, TextoMostrar, idTematica, idAyuda, idContrato, idCategoria " +
                "FROM Ayuda WHERE idCliente=" + _treeTableName + " AND TextoMostrar LIKE '%" + Replace(texto, "'", "''") + "%'"

        trAyuda = _database.ConsultaBD_DataTableReader(Consulta)

        While trAyuda.Read

            NumeroDeNodo = trAyuda("NumeroDeNodo")
            NodoPadre = trAyuda("NodoPadre")
            Titulo = trAyuda("TextoMostrar")

            ' A DBNull id is stored as 0, so the INSERT below always receives a number.
            idTematica = IIf(IsDBNull(trAyuda("idTematica")), 0, trAyuda("idTematica"))
            idAyuda = IIf(IsDBNull(trAyuda("idAyuda")), 0, trAyuda("idAyuda"))
            idContrato = IIf(IsDBNull(trAyuda("idContrato")), 0, trAyuda("idContrato"))
            idCategoria = IIf(IsDBNull(trAyuda("idCategoria")), 0, trAyuda("idCategoria"))

            ' idEmpleado is always written as 0, and quotes in the title are doubled for the same
            ' reason as in the search text.
            sentencia = "INSERT INTO ArbolAyuda (NodoPadre, NumeroDeNodo, TextoMostrar, idEmpleado, " & _
                           "idTematica, idAyuda, idContrato, idCategoria) " & _
                          "VALUES (" +
                          CStr(NodoPadre) + "," + CStr(NumeroDeNodo) + ",'" + Replace(Titulo, "'", "''") + "'," & _
                          "0," & _
                          CStr(idTematica) + "," & _
                          CStr(idAyuda) + "," & _
                          CStr(idContrato) + "," & _
                          CStr(idCategoria) + ")"

            ' The row is written before the parent check, so each later ExisteNodoPadre call
            ' already sees this node in ArbolAyuda.
            _database.GrabacionBD(sentencia)

            ' Guardamos el ultimo creado, para chequear si corresponde crear otro padre.
            If (NodoPadre > 0) Then
                ' Parents reached this way are copied even when their own text does not match the
                ' search.
                If (ExisteNodoPadre(NodoPadre) = False) Then
                    GuardarPadreTablaArbol(NodoPadre)
                End If
            End If

        End While

        trAyuda.Close()

    End Sub


    ''' <summary>
    ''' Returns True when ArbolAyuda has at least one row with that node number, whatever the client
    ''' or employee of that row.
    ''' </summary>
    Public Function ExisteNodoPadre(ByVal idPadre As Integer) As Boolean
        ' Nos indica si hay un padre en la tabla

        Dim encontrado As Boolean = False
        Dim Consulta As String
        Dim DRTabla As DataTableReader

        Consulta = "SELECT NumeroDeNodo FROM ArbolAyuda WHERE NumeroDeNodo=" + idPadre.ToString

        DRTabla = _database.ConsultaBD_DataTableReader(Consulta)

        If (DRTabla.Read = True) Then
            encontrado = True
        End If
        Return encontrado

    End Function


    ''' <summary>
    ''' Copies the Ayuda row whose NumeroDeNodo is idPadre and then repeats for that row's own
    ''' parent. The recursion ends at a parent of 0 or less, at a node already present in
    ''' ArbolAyuda, or when no Ayuda row is found. For example, the chain 12, 5, 2, 0 makes two
    ''' calls, for 5 and then 2.
    ''' </summary>
    Public Sub GuardarPadreTablaArbol(ByVal idPadre As Integer)
        ' Guardamos un padre si no existe

        Dim NodoPadre As Integer
        Dim Consulta As String
        Dim DRTabla As DataTableReader

        Dim idContrato As Integer
        Dim idTematica As Integer
        Dim idAyuda As Integer
        Dim idCategoria As Integer

        Dim Titulo As String
        Dim NumeroDeNodo As Integer

        Dim sentencia As String

        Consulta = "SELECT NumeroDeNodo, NodoPadre, TextoMostrar, idTematica, idAyuda, idContrato, idCategoria " +
                "FROM Ayuda WHERE idCliente=" + _treeTableName + " AND NumeroDeNodo=" + CStr(idPadre)

        DRTabla = _database.ConsultaBD_DataTableReader(Consulta)
        ' With no matching row, nothing is inserted and the climb stops here.
        If (DRTabla.Read = True) Then


            ' Hemos encontrado uno padre
            NumeroDeNodo = DRTabla("NumeroDeNodo")
            NodoPadre = DRTabla("NodoPadre")
            Titulo = DRTabla("TextoMostrar")

            idTematica = IIf(IsDBNull(DRTabla("idTematica")), 0, DRTabla("idTematica"))
            idAyuda = IIf(IsDBNull(DRTabla("idAyuda")), 0, DRTabla("idAyuda"))
            idContrato = IIf(IsDBNull(DRTabla("idContrato")), 0, DRTabla("idContrato"))
            idCategoria = IIf(IsDBNull(DRTabla("idCategoria")), 0, DRTabla("idCategoria"))

            '   entonces guardamos

            sentencia = "INSERT INTO ArbolAyuda (NodoPadre, NumeroDeNodo, TextoMostrar, idEmpleado, " & _
                           "idTematica, idAyuda, idContrato, idCategoria) " & _
                          "VALUES (" +
                          CStr(NodoPadre) + "," + CStr(NumeroDeNodo) + ",'" + Replace(Titulo, "'", "''") + "'," & _
                          "0," & _
                          CStr(idTematica) + "," & _
                          CStr(idAyuda) + "," & _
                          CStr(idContrato) + "," & _
                          CStr(idCategoria) + ")"

            _database.GrabacionBD(sentencia)
            ' This is the same stop rule as in BuscarTablaArbol.
            If (NodoPadre > 0) Then
                If (ExisteNodoPadre(NodoPadre) = False) Then
                    GuardarPadreTablaArbol(NodoPadre)
                End If
            End If

        End If

        DRTabla.Close()

    End Sub

    ''' <summary>
    ''' A new DataSet is created on each call, so rows from an earlier load of Almacen are not kept.
    ''' </summary>
    Private Sub LoadDataSet()
        Dim sDataAdapterStr As String
        sDataAdapterStr = "Select * from Almacen"
        Dim sDataAdapter As New SqliteDataAdapter(sDataAdapterStr, _database.conexion)
        _dataSet = New DataSet("Almacen")
        _dataSet.Reset()
        sDataAdapter.Fill(_dataSet, "Almacen")
    End Sub

    ''' <summary>
    ''' sender is typed Object, so BackColor is resolved at run time on whatever control raised the
    ''' event.
    ''' </summary>
    Private Sub SetYellowBackground(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuscar.GotFocus
        sender.BackColor = Color.Yellow
    End Sub

    Private Sub SetWhiteBackground(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuscar.LostFocus
        sender.BackColor = Color.White
    End Sub

    Private Sub OnTreeSearchKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        ' Pressing Enter in the search box runs the same handler as clicking cmdBuscar.
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            SearchTreeByText(cmdBuscar, EventArgs.Empty)
        End If
    End Sub

    Private Sub LoadClientFile(sender As Object, e As EventArgs) Handles Button22.Click
        ' Recorremos el directorio y si encontramos algun fichero de email
        ' en la raiz del mismo lo genera

        Dim ficheros As New List(Of String)


        ' Only the top level of the startup folder is searched. Only the first path returned is
        ' processed on each click.
        For Each sFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath, FileIO.SearchOption.SearchTopLevelOnly, "*.eml")
            ficheros.Add(sFile)
        Next

        Dim cadena As String

        If ficheros.Count > 0 Then
            ' The result is split on dashes, and parts 1 to 3 are used, so it needs at least four
            ' parts. A dash inside a field shifts the later ones. For example, "x-a@b-Ana-Duda"
            ' gives email a@b, name Ana and query Duda.
            cadena = Email(ficheros(0))
            If (cadena.Length > 0) Then

                txtEmail.Text = cadena.Split("-")(1)
                lblNomCliente.Text = cadena.Split("-")(2)
                lblConsultaCliente.Text = cadena.Split("-")(3)

                ' The file is moved only when Email returned text. Copying with overwrite and then
                ' deleting acts as a move that replaces any file of the same name already in
                ' Enviados.
                If Directory.Exists(Application.StartupPath + "\Enviados") = False Then
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\Enviados")
                End If

                ' Moveremos el fichero
                My.Computer.FileSystem.CopyFile(ficheros(0), Application.StartupPath + "\Enviados\" + Path.GetFileName(ficheros(0)), True)
                My.Computer.FileSystem.DeleteFile(ficheros(0))
            End If
        End If


    End Sub

End Class
