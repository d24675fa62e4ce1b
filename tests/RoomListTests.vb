Imports System.IO
Imports Xunit

''' <summary>
''' The base constructor has the site serve Lobby and Sport and deletes any saved list, so a test
''' gets a saved list only by writing FileXats before Start.
''' </summary>
Public Class RoomListTests
    Inherits FormTest

    <Fact>
    Sub FirstStartDownloadsTheListAndFillsTheMenu()
        Start("Lobby=lobby;Sport=sport")
        ' With no saved list, the downloaded file is kept with exactly the site's bytes.
        Assert.Equal(File.ReadAllText(Path.Combine(Site, "xats.txt")), File.ReadAllText(FileXats))
    End Sub

    <Fact>
    Sub StartWithASavedListFillsTheMenuFromIt()
        File.WriteAllText(FileXats, "Saved,saved" & vbLf)
        Start("Saved=saved")
        ' A saved list is read at start and left unchanged, not downloaded again.
        Assert.Equal("Saved,saved" & vbLf, File.ReadAllText(FileXats))
    End Sub

    <Fact>
    Sub OnlineCheckSelectsInfoAndDownloadsTheListAgain()
        File.WriteAllText(FileXats, "Saved,saved" & vbLf)
        Start("Saved=saved")
        OpenRoom(0)
        frm.KontrolloPërXATTëReToolStripMenuItem.PerformClick()
        ' OpenRoom(0) left the room tab selected, so index 0 proves the check moves back to Info
        ' before it downloads.
        Assert.Equal(0, frm.TabControl1.SelectedIndex)
        WaitForRooms("Lobby=lobby;Sport=sport")
    End Sub

    <Fact>
    Sub OfflineCheckReadsTheSavedListOrDownloadsWithoutOne()
        File.WriteAllText(FileXats, "Saved,saved" & vbLf)
        Start("Saved=saved")
        ' The offline check rereads the file rather than reusing the rooms from startup. Once the
        ' file is gone, it downloads instead.
        File.WriteAllText(FileXats, "Edited,edited" & vbLf)
        frm.KontrolloPërXATTëReOfflineToolStripMenuItem.PerformClick()
        WaitForRooms("Edited=edited")
        File.Delete(FileXats)
        frm.KontrolloPërXATTëReOfflineToolStripMenuItem.PerformClick()
        WaitForRooms("Lobby=lobby;Sport=sport")
    End Sub

    <Fact>
    Sub ABlankLineEndsTheList()
        ' Reading stops at the first blank line, in a saved or downloaded list alike: "A,a", "",
        ' "B,b" yields only A.
        File.WriteAllText(FileXats, "A,a" & vbLf & vbLf & "B,b" & vbLf)
        Start("A=a")
        File.WriteAllText(Path.Combine(Site, "xats.txt"), "C,c" & vbLf & vbLf & "D,d" & vbLf)
        frm.KontrolloPërXATTëReToolStripMenuItem.PerformClick()
        WaitForRooms("C=c")
    End Sub

    <Fact>
    Sub ALineWithoutACommaIsSkipped()
        ' A line with no comma is dropped, but the lines after it are still read.
        File.WriteAllText(FileXats, "A,a" & vbLf & "Broken" & vbLf & "B,b" & vbLf)
        Start("A=a;B=b")
        File.WriteAllText(Path.Combine(Site, "xats.txt"), "C,c" & vbLf & "Broken" & vbLf & "D,d" & vbLf)
        frm.KontrolloPërXATTëReToolStripMenuItem.PerformClick()
        WaitForRooms("C=c;D=d")
    End Sub

    <Fact>
    Sub AFailedDownloadKeepsTheRoomsAndShowsTheError()
        File.WriteAllText(FileXats, "Saved,saved" & vbLf)
        Start("Saved=saved")
        ' The site now answers 404. The download fails, lblInfo shows an error, and the menu keeps
        ' Saved.
        File.Delete(Path.Combine(Site, "xats.txt"))
        frm.KontrolloPërXATTëReToolStripMenuItem.PerformClick()
        WaitFor(Function() frm.lblInfo.Text <> "")
        WaitForRooms("Saved=saved")
        File.WriteAllText(Path.Combine(Site, "xats.txt"), "Lobby,lobby" & vbLf)
        frm.KontrolloPërXATTëReToolStripMenuItem.PerformClick()
        WaitForRooms("Lobby=lobby")
        ' A later successful download clears the error text.
        Assert.Equal("", frm.lblInfo.Text)
    End Sub
End Class
