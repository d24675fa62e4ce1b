Imports System.IO
Public Class Shredder
    ''' <summary>
    ''' Overwrites every file under folder, subfolders included, with random bytes, passes times,
    ''' then deletes the folder tree.
    ''' </summary>
    Sub ShredFolder(ByVal folder As String, ByVal passes As Integer)
        Dim rnd As New Random
        For Each f As String In Directory.GetFiles(folder, "*", SearchOption.AllDirectories)
            Using fs As New FileStream(f, FileMode.Open, FileAccess.Write)
                Dim data(CInt(fs.Length) - 1) As Byte
                For i As Integer = 1 To passes
                    rnd.NextBytes(data)
                    fs.Position = 0
                    fs.Write(data, 0, data.Length)
                    fs.Flush()
                Next
            End Using
        Next
        Directory.Delete(folder, True)
    End Sub
End Class
