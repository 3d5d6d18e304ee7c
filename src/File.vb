Public Class File

    Public Shared Function Read(ByVal sPath As String) As String
        Return System.IO.File.ReadAllText(sPath)
    End Function

    Public Shared Sub Write(ByVal sPath As String, ByVal sText As String)
        System.IO.File.WriteAllText(sPath, sText)
    End Sub
End Class
