' Opens the help-tree window as the host program does: its database, utilities and signed-in
' employee, the client being served, then ShowDialog.
Module Anfitrion
    Sub Main()
        ' An error of the window is reported and the window goes on, as a host's error window
        ' lets it (Mono closes every window on an error that no handler takes).
        AddHandler Application.ThreadException, Sub(s, e) Console.Error.WriteLine("frmAyuda: " & e.Exception.Message)
        Dim bd As ConexionBD.ConexionBD = ConexionBD.ConexionBD.AbrirConexion()
        Dim ut As New Utilidades.Utilidades1(bd.conexion, "", "", "", Application.StartupPath)
        Dim empleado As New PermisosEmpleado.PermisosEmpleado("1", "")
        Dim codCliente As Long = 1
        Dim ayuda As New GestionConocimiento.frmAyuda(bd, ut, empleado, codCliente)
        ayuda.ShowDialog()
    End Sub
End Module
