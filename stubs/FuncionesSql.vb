' Part of the ConexionBD stand-in: UCASE, which the given SQL uses and SQLite lacks.
Imports Mono.Data.Sqlite

Namespace ConexionBD
    Friend Module FuncionesSql
        Private registradas As Boolean

        Sub Registrar()
            If registradas Then Return
            SqliteFunction.RegisterFunction(GetType(FuncionUCase))
            registradas = True
        End Sub

        Function EsNulo(valor As Object) As Boolean
            Return valor Is Nothing OrElse IsDBNull(valor)
        End Function

        Function Texto(valor As Object) As String
            Return Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Module

    <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionUCase
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If EsNulo(args(0)) Then Return DBNull.Value
            Return Texto(args(0)).ToUpper()
        End Function
    End Class
End Namespace
