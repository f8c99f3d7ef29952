' Stand-in for the maker's Redimensionar library (resizing and colour theme of the forms), which
' cannot be had here.
Namespace Redimensionar
    Public Class Redimensionar
    End Class

    Public Class Colorear
        Public Sub New(conexion As Mono.Data.Sqlite.SqliteConnection, disco_num As String, proc As Integer)
        End Sub

        ''' <summary>Applies the theme: the form and its panels on a light background.</summary>
        Public Sub ColorearFormulario(f As Form)
            f.BackColor = Drawing.Color.WhiteSmoke
            For Each c As Control In f.Controls
                If TypeOf c Is Panel Then c.BackColor = Drawing.Color.WhiteSmoke
            Next
        End Sub
    End Class
End Namespace
