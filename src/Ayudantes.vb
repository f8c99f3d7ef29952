' Shared values and array makers that the forms use in place of literals, and their e-mail check.
Public NotInheritable Class EventArgsCache
    Public Shared ReadOnly Arguments As EventArgs = EventArgs.Empty
End Class

Public NotInheritable Class ObjectCache
    Public Shared ReadOnly Item As Object = Nothing
End Class

Public NotInheritable Class TreeNodeCache
    Public Shared ReadOnly Node As TreeNode = Nothing
End Class

Public NotInheritable Class PrincipalFormCache
    Public Shared ReadOnly Principal As frmPrincipal = Nothing
End Class

Public NotInheritable Class HelpFormCache
    Public Shared ReadOnly Help As frmAyuda = Nothing
End Class

Public NotInheritable Class OleDbConnectionCache
    Public Shared ReadOnly Connection As Mono.Data.Sqlite.SqliteConnection = Nothing
End Class

Public NotInheritable Class DataTableCache
    Public Shared ReadOnly Table As DataTable = Nothing
End Class

Public NotInheritable Class CharArrayFactory
    ''' <summary>An array with upper bound n, as Dim a(n) makes it.</summary>
    Public Shared Function NewCharArray(n As Integer) As Char()
        Return New Char(n) {}
    End Function
End Class

Public NotInheritable Class StringArrayFactory
    ''' <summary>An array with upper bound n, as Dim a(n) makes it.</summary>
    Public Shared Function NewStringArray(n As Integer) As String()
        Return New String(n) {}
    End Function
End Class

Public Module CorreoElectronico
    ''' <summary>
    ''' The e-mail check of the send buttons: the address holds a letter, then '@', then a '.'.
    ''' </summary>
    Public Function ContainsPositiveAmount(texto As String) As Boolean
        Return texto Like "*[A-Za-z]*@*.*"
    End Function
End Module
