' The program's hidden strings and values are read from data that is not part of this source.
' Without that data, each read gives its type's empty value: 0, 0.0 or String.Empty.
Namespace Global.EmbeddedResources
    Public NotInheritable Class EmbeddedDataReader
        Public Shared Function ReadInt32(offset As Integer) As Integer
            Return 0
        End Function

        Public Shared Function ReadDouble(offset As Integer) As Double
            Return 0.0
        End Function
    End Class

    Public NotInheritable Class EmbeddedStringReader
        Public Shared Function ReadString(offset As Integer) As String
            Return String.Empty
        End Function
    End Class
End Namespace
