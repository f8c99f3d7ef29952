' The e-mail check of the forms' send buttons.
Public Module CorreoElectronico
    ''' <summary>The address holds a letter, then '@', then a '.'.</summary>
    Public Function EsCorreoValido(texto As String) As Boolean
        Return texto Like "*[A-Za-z]*@*.*"
    End Function
End Module
