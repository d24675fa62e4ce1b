Imports System.IO
Imports Xunit

''' <summary>
''' Each test starts a form with a one-room saved list and then records, in order, every text
''' lblInfo takes, so a test can assert the whole status sequence.
''' </summary>
Public Class LsoTests
    Inherits FormTest

    ReadOnly texts As New List(Of String)

    Sub New()
        File.WriteAllText(FileXats, "Lobby,lobby" & vbLf)
        Start("Lobby=lobby")
        ' The handler is added only after Start, so texts holds just the changes caused by the
        ' test's own actions.
        AddHandler frm.lblInfo.TextChanged, Sub() texts.Add(frm.lblInfo.Text)
    End Sub

    ''' <summary>
    ''' Puts a 64-byte file at the top of the Flash Player folder and one in #SharedObjects, so
    ''' shredding must reach into subfolders.
    ''' </summary>
    Shared Sub MakeLSOs()
        Directory.CreateDirectory(Path.Combine(LSOs, "#SharedObjects"))
        File.WriteAllText(Path.Combine(LSOs, "settings.sol"), New String("a"c, 64))
        File.WriteAllText(Path.Combine(LSOs, "#SharedObjects", "room.sol"), "b")
    End Sub

    <Fact>
    Sub PastroLSOsShredsTheFlashPlayerFolder()
        ' Both the menu item and the split button's button part are checked, and MakeLSOs runs on
        ' each pass because the first pass deletes the folder.
        For Each clean As Action In {Sub() frm.PastroLSOsToolStripMenuItem.PerformClick(), Sub() frm.ToolStripSplitButton1.PerformButtonClick()}
            MakeLSOs()
            texts.Clear()
            clean()
            ' The status changes arrive only as messages are pumped, so WaitFor runs until all
            ' three are recorded.
            WaitFor(Function() texts.Count = 3)
            Assert.Equal({"..Po i fshi LSOs...", "..LSOs u fshinën", ""}, texts)
            Assert.False(Directory.Exists(LSOs))
        Next
    End Sub

    <Fact>
    Sub PastroLSOsWithoutAFolderOnlySetsTheStatus()
        ' With no folder, the same three statuses appear and nothing reports a missing folder.
        frm.PastroLSOsToolStripMenuItem.PerformClick()
        WaitFor(Function() texts.Count = 3)
        Assert.Equal({"..Po i fshi LSOs...", "..LSOs u fshinën", ""}, texts)
    End Sub

    <Fact>
    Sub ClosingTheProgramRemovesTheLSOs()
        MakeLSOs()
        ' Close must finish shredding before it returns, since the check follows with no wait.
        frm.Close()
        Assert.False(Directory.Exists(LSOs))
    End Sub

    <Fact>
    Sub PerPrograminOpensTheAboutDialog()
        Dim about As frmAbout = Nothing
        ' Assert.NotNull after PerformClick holds only if the dialog runs its own message loop,
        ' where this timer ticks, finds the open frmAbout and clicks OK.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   about = Application.OpenForms.OfType(Of frmAbout).FirstOrDefault()
                                   If about IsNot Nothing Then
                                       timer.Stop()
                                       about.btnOK.PerformClick()
                                   End If
                               End Sub
        timer.Start()
        frm.PërPrograminToolStripMenuItem.PerformClick()
        Assert.NotNull(about)
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Sub ShredFolderOverwritesAFileBeforeDeletingIt()
        MakeLSOs()
        Dim link As String = Path.Combine(Root, "link.sol")
        File.Delete(link)
        ' A hard link keeps a second name for the bytes of settings.sol after the folder is
        ' deleted, so reading it shows they were overwritten in place: still 64 bytes, no longer
        ' all 'a'.
        Process.Start("ln", """" & Path.Combine(LSOs, "settings.sol") & """ """ & link & """").WaitForExit()
        Dim shredder As New Shredder
        shredder.ShredFolder(LSOs, 1)
        Assert.False(Directory.Exists(LSOs))
        Assert.Equal(64, File.ReadAllBytes(link).Length)
        Assert.NotEqual(New String("a"c, 64), File.ReadAllText(link))
    End Sub
End Class
