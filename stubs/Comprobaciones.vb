' Stand-in for the maker's Comprobaciones library (input checks), which cannot be had here.
Namespace Comprobaciones
    Public Class Comprobaciones
        ''' <summary>True when the key may be typed into the text box: digits, control keys and one
        ''' decimal separator with at most two decimals after it.</summary>
        Public Function textoNumericoDosDecimales(c As Char, sender As Object) As Boolean
            If Char.IsControl(c) Then Return True
            Dim texto As String = CType(sender, TextBox).Text
            Dim coma As Integer = texto.IndexOfAny({","c, "."c})
            If c = ","c OrElse c = "."c Then Return coma < 0
            Return Char.IsDigit(c) AndAlso (coma < 0 OrElse texto.Length - coma <= 2)
        End Function
    End Class
End Namespace
