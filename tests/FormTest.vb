Imports System.IO
Imports System.Net
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test shows a new frmMain, as the program starts it, with the application-data folder, the
''' saved room list and the list site (stubs/ListServer) in a temporary folder.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable
    Protected Shared ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "xats-tests-" & Process.GetCurrentProcess().Id)
    Protected Shared ReadOnly Site As String = Path.Combine(Root, "site")
    Protected Shared ReadOnly LSOs As String = Path.Combine(Root, "Macromedia", "Flash Player")
    Protected frm As frmMain

    Shared Sub New()
        Directory.CreateDirectory(Site)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Root)
        FileXats = Path.Combine(Root, "xats.txt")
        Dim server As New Thread(Sub() ListServer.ListServer.Main({"18321", Site}))
        server.IsBackground = True
        server.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:18321")
    End Sub

    Sub New()
        File.WriteAllText(Path.Combine(Site, "xats.txt"), "Lobby,lobby" & vbLf & "Sport,sport" & vbLf)
        File.Delete(FileXats)
    End Sub

    ''' <summary>Pumps messages, so that the worker threads' Invoke calls run, until cond holds.</summary>
    Protected Shared Sub WaitFor(ByVal cond As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        While Not cond() AndAlso Now < deadline
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(cond())
    End Sub

    ''' <summary>The XAT CHATS items as "Text=Tag;...".</summary>
    Protected Function Rooms() As String
        Return String.Join(";", frm.XatMenu.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text & "=" & i.Tag))
    End Function

    ''' <summary>Waits until the list thread has filled the menu with expected and hidden the panel.</summary>
    Protected Sub WaitForRooms(ByVal expected As String)
        WaitFor(Function() Rooms() = expected AndAlso frm.MenuStrip1.Enabled AndAlso Not frm.pnl.Visible)
    End Sub

    Protected Sub Start(ByVal expected As String)
        frm = New frmMain
        frm.Show()
        WaitForRooms(expected)
    End Sub

    Protected Sub OpenRoom(ByVal index As Integer)
        Dim count As Integer = frm.TabControl1.TabCount
        frm.XatMenu.DropDownItems(index).PerformClick()
        WaitFor(Function() frm.TabControl1.TabCount = count + 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
    End Sub
End Class
