Namespace Global.StringTools

    Public Class CStringFunctions

        ''' <summary>
        ''' The file name and extension of a path, after its last "\" or "/": "C:\Apps\TRC.exe"
        ''' gives "TRC.exe".
        ''' </summary>
        Public Shared Function GetFileName_And_Ext_Only(ByVal pstrPath As String) As String
            Return pstrPath.Substring(pstrPath.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function
    End Class
End Namespace
