Module Module1
    ' A room's tag is appended to xatURL to make the address of its chat movie.
    Public xatURL As String = "http://www.corvanek.example/chat/"
    ' The saved room list that CheckXats downloads and FillXats reads.
    Public FileXats As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\xats.txt"
End Module
