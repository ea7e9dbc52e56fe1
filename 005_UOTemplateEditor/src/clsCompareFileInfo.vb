''' <summary>
''' Orders files most recently used first, for the recent-characters menu: FileCall stamps
''' LastAccessTime when a character is opened.
''' </summary>
Public Class clsCompareFileInfo
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return Date.Compare(CType(y, IO.FileInfo).LastAccessTime, CType(x, IO.FileInfo).LastAccessTime)
    End Function

End Class
