' Stand-in for the maker's ConexionBD library (the host's database layer), which cannot be had
' here. The host database is a SQLite file reached through Mono.Data.Sqlite; the connection
' strings come from the program's App.config, and a missing database file is created from the
' schema esquema.sql that ships beside the program. A statement that fails is reported on the
' console and gives no rows, as the program's code expects of its database layer.
Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace ConexionBD
    Public Class ConexionBD
        Public conexion As SqliteConnection
        Public idCliente As Long
        Public tienda As Long

        ' Names of the program's tables, columns and queries that the forms take from this library.
        Public Const gc360 As String = "tabla_arbol_1"
        Public Const gcComprobar As String = "tabla_arbol_2"
        Public Const gcAyudaCopiaSeg As String = "AyudaCopiaSeg"
        Public Const gcAyudaGeneral As String = "AyudaGeneral"
        Public Const gcAyudaECP As String = "AyudaECP"
        Public Const gcAyudaMoney2 As String = "AyudaMoney2"
        Public Const gcAyudaAlarmas As String = "AyudaAlarmas"
        Public Const gcComprobarAyuda As String = "ComprobarAyuda"
        Public Const TablaArboles As String = "Arboles"
        Public Const tabSocios As String = "socios"
        Public Const sqlSelcliente As String = "SELECT * FROM clientes WHERE 1=1"
        Public Const sqlTipoCategoria As String = "SELECT respuesta FROM SelmeLio_respuestas ORDER BY id"
        Public Const Posicion As String = "Programa = "
        Public Const ProgramaArbol As String = ", TipoPrograma = "
        Public Const consulAyuUpdate_Pt1 As String = "SELECT * FROM "
        Public Const consulAyuUpdate_Pt2 As String = " ORDER BY FECHA DESC"
        Public Const descripcionenv As String = "DESCRIPCION"
        Public Const Fecha As String = "FECHA"
        Public Const tablaArbol As String = "HistoricoEnvios"
        Public Const columIdArbol As String = "COD_HISTENVIO"
        Public Const igualdad As String = " = "
        Public Const colIdArb3 As String = "numEnvio"

        Public Shared Function AbrirConexion() As ConexionBD
            FuncionesSql.Registrar()
            Dim general As String = ConfigurationManager.ConnectionStrings("General").ConnectionString
            CrearSiFalta(general)
            Dim bd As New ConexionBD()
            bd.conexion = New SqliteConnection(ConfigurationManager.ConnectionStrings("ConexionBD").ConnectionString)
            CrearSiFalta(bd.conexion.ConnectionString)
            bd.conexion.Open()
            bd.idCliente = CLng(If(ConfigurationManager.AppSettings("idCliente"), "0"))
            bd.tienda = CLng(If(ConfigurationManager.AppSettings("tienda"), "0"))
            Return bd
        End Function

        ''' <summary>Creates the database of a connection string from esquema.sql when its file is missing.</summary>
        Private Shared Sub CrearSiFalta(cadena As String)
            Dim fichero As String = New SqliteConnectionStringBuilder(cadena).DataSource.Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory)
            If File.Exists(fichero) Then Return
            Using cn As New SqliteConnection(cadena)
                cn.Open()
                Using cmd As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "esquema.sql")), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        Public Function ConsultaBD_DataTable(sql As String) As DataTable
            Dim tabla As New DataTable()
            Try
                Using adaptador As New SqliteDataAdapter(sql, conexion)
                    adaptador.Fill(tabla)
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("ConexionBD: " & ex.Message & " en: " & sql)
            End Try
            Return tabla
        End Function

        Public Function ConsultaBD_DataTableReader(sql As String) As DataTableReader
            Return ConsultaBD_DataTable(sql).CreateDataReader()
        End Function

        ''' <summary>Runs a statement and returns the rows it changed, 0 when it fails.</summary>
        Public Function GrabacionBD(sql As String) As Integer
            Using cmd As New SqliteCommand(sql, conexion)
                Return Ejecutar(cmd)
            End Using
        End Function

        ''' <summary>Inserts one row into tabla from a list such as " cod = '5', nombre = 'Ana'". The program
        ''' always passes an empty third argument, which this stand-in does not use.</summary>
        Public Function Insert_BD_Local(tabla As String, campos As String, reservado As String) As Integer
            Dim cmd As New SqliteCommand("", conexion)
            Dim columnas = Asignaciones(campos, cmd)
            If columnas Is Nothing Then Return 0
            cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", columnas) & ") VALUES (" &
                String.Join(", ", columnas.Select(Function(c, i) "@p" & i)) & ")"
            Return Ejecutar(cmd)
        End Function

        ''' <summary>Updates tabla with a list such as " cod = '5'" in the rows that meet condicion.</summary>
        Public Function Update_BD_Local(tabla As String, campos As String, condicion As String) As Integer
            Dim cmd As New SqliteCommand("", conexion)
            Dim columnas = Asignaciones(campos, cmd)
            If columnas Is Nothing Then Return 0
            cmd.CommandText = "UPDATE " & tabla & " SET " & String.Join(", ", columnas.Select(Function(c, i) c & " = @p" & i)) &
                If(condicion = "", "", " WHERE " & condicion)
            Return Ejecutar(cmd)
        End Function

        Public Function Delete_BD_Local(tabla As String, condicion As String) As Integer
            Using cmd As New SqliteCommand("DELETE FROM " & tabla & " WHERE " & condicion, conexion)
                Return Ejecutar(cmd)
            End Using
        End Function

        Private Function Ejecutar(cmd As SqliteCommand) As Integer
            Try
                Return cmd.ExecuteNonQuery()
            Catch ex As Exception
                Console.Error.WriteLine("ConexionBD: " & ex.Message & " en: " & cmd.CommandText)
                Return 0
            End Try
        End Function

        ''' <summary>Gives the columns of "col = 'valor', col2 = 'valor2'" and adds their values to cmd as @p0,
        ''' @p1... ('' stands for one quote); Nothing, with the error on the console, when the text is no
        ''' such list.</summary>
        Private Shared Function Asignaciones(campos As String, cmd As SqliteCommand) As List(Of String)
            Dim lista As New List(Of String)
            Dim resto As String = campos
            Do While resto.Trim().Length > 0
                Dim igual As Integer = resto.IndexOf("="c)
                If igual < 0 Then Return Fallo("Lista de campos no valida: " & campos)
                Dim columna As String = resto.Substring(0, igual).Trim().TrimStart(","c).Trim()
                resto = resto.Substring(igual + 1).TrimStart()
                Dim valor As String
                If resto.StartsWith("'") Then
                    Dim fin As Integer = 1
                    Do
                        fin = resto.IndexOf("'"c, fin)
                        If fin < 0 Then Return Fallo("Falta una comilla de cierre: " & campos)
                        If fin + 1 < resto.Length AndAlso resto(fin + 1) = "'"c Then fin += 2 Else Exit Do
                    Loop
                    valor = resto.Substring(1, fin - 1).Replace("''", "'")
                    resto = resto.Substring(fin + 1)
                Else
                    Dim coma As Integer = resto.IndexOf(","c)
                    valor = If(coma < 0, resto, resto.Substring(0, coma)).Trim()
                    resto = If(coma < 0, "", resto.Substring(coma))
                End If
                cmd.Parameters.AddWithValue("@p" & lista.Count, valor)
                lista.Add(columna)
            Loop
            Return lista
        End Function

        Private Shared Function Fallo(mensaje As String) As List(Of String)
            Console.Error.WriteLine("ConexionBD: " & mensaje)
            Return Nothing
        End Function
    End Class

    ''' <summary>Constants of the connection that frmPrincipal takes from this library.</summary>
    Public Class cConexion
        Public Const cTipoSolverSolver As String = "SOLVER"
        Public Const cTipoSolverTPV As String = "TPV"
    End Class
End Namespace
