''' <summary>
''' Each test starts on fresh databases, which the program's ConexionBD creates from the shipped
''' esquema.sql, and closes the forms and message boxes it opened.
''' </summary>
Public MustInherit Class Base
    Protected Shared ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Protected bd As ConexionBD.ConexionBD
    ''' <summary>Texts of the message boxes that Responder closed.</summary>
    Protected Mensajes As New List(Of String)

    <SetUp>
    Public Sub NuevaBase()
        Mensajes.Clear()
        For Each f In Directory.GetFiles(Carpeta, "*.db")
            File.Delete(f)
        Next
        If Directory.Exists(Path.Combine(Carpeta, "Correo")) Then Directory.Delete(Path.Combine(Carpeta, "Correo"), True)
        bd = ConexionBD.ConexionBD.AbrirConexion()
        ' Under Mono the first modal dialog of a thread that has not pumped messages yet closes
        ' at once; one pump first lets the message boxes of the tests wait for their answer.
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub Cerrar()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        bd.conexion.Close()
        Mono.Data.Sqlite.SqliteConnection.ClearAllPools()
    End Sub

    Protected Sub Sql(texto As String)
        Using cmd As New SqliteCommand(texto, bd.conexion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Protected Function Valor(texto As String) As Object
        Using cmd As New SqliteCommand(texto, bd.conexion)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs accion; each message box it opens is answered with the button of the given text
    ''' (or the first one) and its message is kept in Mensajes.
    ''' </summary>
    Protected Sub Responder(accion As Action, Optional boton As String = Nothing)
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name <> "MessageBoxForm" Then Continue For
                                       Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       Dim botones = f.Controls.OfType(Of Button)()
                                       Dim pulsar = If(botones.FirstOrDefault(Function(b) b.Text.Replace("&", "") = boton), botones.First())
                                       pulsar.PerformClick()
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Dispose()
        End Try
    End Sub

    ''' <summary>Raises a click on a cell, as the grid does when the user clicks it.</summary>
    Protected Shared Sub PulsarCelda(rejilla As DataGridView, columna As Integer, fila As Integer)
        rejilla.GetType().GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(columna, fila)})
    End Sub
End Class
