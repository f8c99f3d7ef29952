' Stand-in for the maker's PermisosEmpleado library (the employee's sign-in and permissions),
' which cannot be had here: it keeps the employee code and permission keys it is given and names
' the user of this session.
Namespace PermisosEmpleado
    Public Class PermisosEmpleado
        Public codigo As Long
        Public nombre As String = Environment.UserName
        ''' <summary>The employee's permission keys, as given at sign-in.</summary>
        Public permisos As String

        Public Sub New(codigo As String, permisos As String)
            Me.codigo = CLng(Val(codigo))
            Me.permisos = permisos
        End Sub
    End Class
End Namespace
