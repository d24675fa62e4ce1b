Imports System.IO
Imports AxShockwaveFlashObjects
Imports Xunit

''' <summary>
''' Each test starts with Lobby and Sport saved. Tab 0 is Info, and room tabs are added after it.
''' </summary>
Public Class WindowTests
    Inherits FormTest

    Sub New()
        File.WriteAllText(FileXats, "Lobby,lobby" & vbLf & "Sport,sport" & vbLf)
        Start("Lobby=lobby;Sport=sport")
    End Sub

    <Fact>
    Sub ClickingARoomOpensItsMovieInANewSelectedTab()
        OpenRoom(1)
        Dim tab As TabPage = frm.TabControl1.SelectedTab
        Assert.Equal("Sport", tab.Text)
        ' The tab takes the menu item's Text, and its movie address is xatURL followed by the
        ' item's Tag.
        Assert.Equal(xatURL & "sport", CType(tab.Controls(0), AxShockwaveFlash).Movie)
    End Sub

    <Fact>
    Sub FshiClosesTheSelectedRoomButNotInfo()
        OpenRoom(0)
        OpenRoom(1)
        ' Sport, opened last and so selected, is removed. Fshi then leaves Info in place when Info
        ' is selected.
        frm.FshiToolStripMenuItem.PerformClick()
        Assert.Equal({"Info", "Lobby"}, frm.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
        frm.TabControl1.SelectedIndex = 0
        frm.FshiToolStripMenuItem.PerformClick()
        Assert.Equal(2, frm.TabControl1.TabCount)
    End Sub

    <Fact>
    Sub HiqGjithXatetClosesEveryRoomAndKeepsInfo()
        ' Opening a room that is already open adds another tab, since OpenRoom waits for the count
        ' to grow on every click.
        For Each i As Integer In {0, 1, 0, 1}
            OpenRoom(i)
        Next
        frm.HiqGjithXatetToolStripMenuItem.PerformClick()
        Assert.Equal("Info", frm.TabControl1.TabPages.Cast(Of TabPage).Single().Text)
    End Sub

    <Fact>
    Sub MinimisingHidesInTheTrayAndMerFokusinRestores()
        frm.WindowState = FormWindowState.Minimized
        ' Minimising hides the form from the taskbar and shows the tray icon instead. MerFokusin
        ' undoes both.
        WaitFor(Function() frm.NotifyIcon1.Visible AndAlso Not frm.ShowInTaskbar)
        frm.MerFokusinToolStripMenuItem.PerformClick()
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        Assert.True(frm.ShowInTaskbar)
        Assert.False(frm.NotifyIcon1.Visible)
        ' Under Mono, ShowInTaskbar replaces the window; the old one is gone only once its messages
        ' are pumped, and closing before that breaks the window of the next form.
        Dim restored As Date = Now
        WaitFor(Function() Now > restored.AddSeconds(1))
    End Sub
End Class
