' Keeps a menu of chat rooms read from a local comma-separated list file, downloading that file
' when it is missing or on request, and opens each chosen room as a tab holding a Flash control
' whose movie is xatURL plus the room's tag. Loading, downloading and LSO removal run on
' background threads. They touch controls only through wrapper methods that re-invoke themselves
' on the form's thread with Me.Invoke. A room click stores the name and tag in the groupname and
' url fields, then starts a thread on the parameterless AddChat, which reads them back. Closing
' the form shreds the Flash Player folder under the user's application data, and minimizing swaps
' the taskbar entry for the tray icon.
Imports AxShockwaveFlashObjects
Imports System.Threading
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Each delegate matches the signature of one wrapper below, so that wrapper can pass itself to
    ''' Me.Invoke when called from a worker thread.
    ''' </summary>
    Delegate Sub EnableDelegate(ByVal obj As Object, ByVal val As Boolean)
    Delegate Sub VisibleDelegate(ByVal obj As Object, ByVal val As Boolean)
    Delegate Sub ClearMenuDelegate()
    Delegate Sub AddMenuDelegate(ByVal txt As String, ByVal tag As String)
    Delegate Sub AddChatDelegate(ByVal group As String, ByVal url As String)
    Delegate Sub setLabelDelegate(ByVal lbl As System.Windows.Forms.ToolStripStatusLabel, ByVal s As String)
    ''' <summary>
    ''' Set by XatClick just before it starts the AddChat thread, because Thread can only start the
    ''' parameterless AddChat, which reads them.
    ''' </summary>
    Dim groupname, url As String

    ''' <summary>
    ''' Invoke is synchronous, so a worker calling this waits until the change is applied. obj is
    ''' late bound: any control with an Enabled property works, and an object without one fails only
    ''' at run time.
    ''' </summary>
    Sub setEnable(ByVal obj As Object, ByVal val As Boolean)
        If Me.InvokeRequired Then
            Dim d As New EnableDelegate(AddressOf setEnable)
            Me.Invoke(d, New Object() {obj, val})
        Else
            obj.Enabled = val
        End If
    End Sub
    Sub setVisible(ByVal obj As Object, ByVal val As Boolean)
        If Me.InvokeRequired Then
            Dim d As New VisibleDelegate(AddressOf setVisible)
            Me.Invoke(d, New Object() {obj, val})
        Else
            obj.Visible = val
        End If
    End Sub

    ''' <summary>
    ''' Called before every refill so that reloading the list replaces the rooms instead of
    ''' appending duplicates.
    ''' </summary>
    Sub ClearMenu()
        If Me.InvokeRequired Then
            Dim d As New ClearMenuDelegate(AddressOf ClearMenu)
            Me.Invoke(d)
        Else
            XatMenu.DropDownItems.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Text is what the user sees. Tag holds the room id that AddChat appends to xatURL.
    ''' </summary>
    Sub AddMenu(ByVal txt As String, ByVal tag As String)
        If Me.InvokeRequired Then
            Dim d As New AddMenuDelegate(AddressOf AddMenu)
            Me.Invoke(d, New Object() {txt, tag})
        Else
            Dim miTop As New ToolStripMenuItem

            miTop.Text = txt
            miTop.Tag = tag
            XatMenu.DropDownItems.AddRange(New ToolStripMenuItem() {miTop})

            AddHandler miTop.Click, AddressOf XatClick
        End If

    End Sub


    ''' <summary>
    ''' Runs on a background thread. The old list is deleted before downloading, so after a failed
    ''' download no file remains and the next start or offline check downloads again. The menu is
    ''' disabled and the panel shown for the whole run, and both paths below restore them.
    ''' </summary>
    Sub CheckXats()
        'if there is an existing file delete it
        If (File.Exists(FileXats) = True) Then File.Delete(FileXats)
        Dim fd As WebFileDownloader = New WebFileDownloader()
        setEnable(MenuStrip1, False)
        setVisible(pnl, True)
        Try
            fd.DownloadFile("http://www.corvanek.example/xats.txt", FileXats)
            setLabel(lblInfo, "")
        Catch ex As Exception
            ' The download failed, so there is no list to read: the menu keeps its rooms and the
            ' status bar shows the error.
            setLabel(lblInfo, ex.Message)
            setEnable(MenuStrip1, True)
            setVisible(pnl, False)
            Return
        End Try
        ' The menu is cleared only after the download succeeded, so a failure leaves the previous
        ' rooms in place.
        ClearMenu()
        Dim fs As FileStream = New FileStream(FileXats, FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(fs)
        Dim line As String = sr.ReadLine
        ' ReadLine returns Nothing at end of file, which VB compares as equal to "". The loop
        ' therefore also stops at the first blank line, and for "A,1", "", "B,2" only room A is
        ' added.
        While line <> ""
            ' Each line must be "name,tag". A line without a comma is skipped, and text after a
            ' second comma is dropped. For example, "Lobby,room1" gives the menu item
            ' "Lobby" with the tag "room1".
            Dim parts() As String = Split(line, ",")
            If parts.Length > 1 Then AddMenu(parts(0), parts(1))
            line = sr.ReadLine
        End While
        fs.Flush()
        sr.Close()
        setEnable(MenuStrip1, True)
        setVisible(pnl, False)
    End Sub
    ''' <summary>
    ''' Same parsing as CheckXats without the download. Callers start it only when FileXats exists,
    ''' since opening a missing file throws here.
    ''' </summary>
    Sub FillXats()
        setEnable(MenuStrip1, False)
        setVisible(pnl, True)
        ClearMenu()
        Dim fs As FileStream = New FileStream(FileXats, FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(fs)
        Dim line As String = sr.ReadLine
        While line <> ""
            Dim parts() As String = Split(line, ",")
            If parts.Length > 1 Then AddMenu(parts(0), parts(1))
            line = sr.ReadLine
        End While
        fs.Flush()
        sr.Close()
        setEnable(MenuStrip1, True)
        setVisible(pnl, False)
    End Sub
    ''' <summary>
    ''' A worker thread marshals here first, so the tab page and the Flash ActiveX control are
    ''' always created on the form's own thread.
    ''' </summary>
    Sub AddChat(ByVal group As String, ByVal url As String)
        If Me.InvokeRequired Then
            Dim d As New AddChatDelegate(AddressOf AddChat)
            Me.Invoke(d, New Object() {group, url})
        Else
            Try


                Dim surl As String = xatURL & url
                Dim newpage As New System.Windows.Forms.TabPage
                Dim FlashControl As AxShockwaveFlash = New AxShockwaveFlash
                FlashControl.Dock = DockStyle.Fill
                FlashControl.Size = New System.Drawing.Size(825, 385)

                newpage.Controls.AddRange(New Control() {FlashControl})
                newpage.Text = group


                ' Movie and BGColor are set only after the page has joined TabControl1, so the
                ' ActiveX control exists before its properties are written. If an error occurs
                ' after this line, the tab stays open and the message is shown.
                TabControl1.TabPages.Add(newpage)
                TabControl1.SelectedTab = newpage
                FlashControl.Movie = surl
                FlashControl.BGColor = "#b9b9b9"
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Parameterless overload for the Thread started by XatClick. It uses the room stored in the
    ''' groupname and url fields.
    ''' </summary>
    Sub AddChat()
        AddChat(groupname, url)
    End Sub


    ''' <summary>
    ''' Panel and tray icon start hidden. A list already on disk is loaded without going online, and
    ''' a missing one is downloaded.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pnl.Visible = False
        NotifyIcon1.Visible = False
        If (File.Exists(FileXats) = False) Then

            Dim CheckXatsThread As Thread = New System.Threading.Thread(AddressOf CheckXats)
            CheckXatsThread.IsBackground = True

            CheckXatsThread.Start()
        Else
            Dim FillXatThread As Thread = New System.Threading.Thread(AddressOf FillXats)
            FillXatThread.IsBackground = True
            FillXatThread.Start()
        End If
    End Sub


    ''' <summary>
    ''' Shows the first tab, then forces a fresh download regardless of any file on disk.
    ''' </summary>
    Private Sub KontrolloPërXATTëReToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KontrolloPërXATTëReToolStripMenuItem.Click
        TabControl1.SelectedTab = TabControl1.TabPages(0)
        Dim CheckXatsThread As Thread = New System.Threading.Thread(AddressOf CheckXats)
        CheckXatsThread.IsBackground = True

        CheckXatsThread.Start()
    End Sub
    Sub setLabel(ByVal lbl As System.Windows.Forms.ToolStripStatusLabel, ByVal s As String)
        If Me.InvokeRequired Then
            Dim d As New setLabelDelegate(AddressOf setLabel)
            Me.Invoke(d, New Object() {lbl, s})
        Else
            lbl.Text = s
        End If
    End Sub

    Private Sub XatClick(ByVal sender As Object, ByVal e As EventArgs)
        groupname = CType(sender, ToolStripItem).Text
        ' Tag is an Object. It is converted implicitly to String here and holds the value given to
        ' AddMenu.
        url = CType(sender, ToolStripItem).Tag
        Dim AddChatThread As Thread = New System.Threading.Thread(AddressOf AddChat)
        AddChatThread.IsBackground = True

        AddChatThread.Start()
    End Sub

    ''' <summary>
    ''' Builds the same tab as AddChat but without Invoke or a background color. It must be called
    ''' on the form's thread, and it sets Movie before selecting the page.
    ''' </summary>
    Sub CreateChat(ByVal groupname As String, ByVal url As String)
        Dim surl As String = xatURL & url

        Dim newpage As New System.Windows.Forms.TabPage
        Dim FlashControl As AxShockwaveFlash = New AxShockwaveFlash
        FlashControl.Dock = DockStyle.Fill
        FlashControl.Size = New System.Drawing.Size(825, 385)

        newpage.Controls.AddRange(New Control() {FlashControl})
        newpage.Text = groupname


        TabControl1.TabPages.Add(newpage)

        FlashControl.Movie = surl
        TabControl1.SelectedTab = newpage
    End Sub

    ''' <summary>
    ''' The tab titled "Info" is never closed. Any Flash control has its MovieData and Movie cleared
    ''' before it is disposed, then the page itself is removed.
    ''' </summary>
    Private Sub FshiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FshiToolStripMenuItem.Click
        If TabControl1.SelectedTab.Text = "Info" Then
            Return
        End If
        Try
            Dim c As Control
            For Each c In TabControl1.SelectedTab.Controls
                If TypeOf (c) Is AxShockwaveFlash Then
                    CType(c, AxShockwaveFlash).MovieData = Nothing
                    CType(c, AxShockwaveFlash).Movie = Nothing
                End If
                c.Dispose()
            Next
            TabControl1.TabPages.Remove(TabControl1.SelectedTab)
            TabControl1.Update()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl.Click
        Process.Start("http://www.corvanek.example")

    End Sub

    Private Sub PërPrograminToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PërPrograminToolStripMenuItem.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub

    Private Sub HiqGjithXatetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HiqGjithXatetToolStripMenuItem.Click
        ' The pages are copied into an ArrayList first, so removing pages inside the loop does not
        ' change the collection being enumerated. "Info" is again kept.
        For Each tp As System.Windows.Forms.TabPage In New ArrayList(TabControl1.TabPages)
            If tp.Text = "Info" Then

            Else
                For Each c As Control In tp.Controls
                    If TypeOf (c) Is AxShockwaveFlash Then
                        CType(c, AxShockwaveFlash).MovieData = Nothing
                        CType(c, AxShockwaveFlash).Movie = Nothing
                        c.Dispose()
                    End If
                    tp.Controls.Remove(c)
                Next
                TabControl1.TabPages.Remove(tp)
                TabControl1.Refresh()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs on a background thread and reports progress through setLabel. ShredFolder is given the
    ''' Flash Player folder under the roaming application data and the value 1, and is skipped when
    ''' that folder does not exist.
    ''' </summary>
    Sub RemoveLSOs()
        'remove LSOs
        setLabel(lblInfo, "..Po i fshi LSOs...")
        Dim strAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim LSOs As String = strAppData & "\Macromedia\Flash Player"
        If Directory.Exists(LSOs) Then
            Dim myShredder As New Shredder
            myShredder.ShredFolder(LSOs, 1)
        End If
        setLabel(lblInfo, "..LSOs u fshinën")
        ' Keeps the finished message visible for 100 ms before the label is cleared.
        Thread.Sleep(100)
        setLabel(lblInfo, "")
    End Sub
    ''' <summary>
    ''' Same shredding as RemoveLSOs without the status messages, for use while the form is closing.
    ''' </summary>
    Sub RemoveLSOonExit()
        'remove LSOs
        Dim strAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim LSOs As String = strAppData & "\Macromedia\Flash Player"
        If Directory.Exists(LSOs) Then
            Dim myShredder As New Shredder
            myShredder.ShredFolder(LSOs, 1)
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs synchronously on the form's thread, so the form finishes closing only after
        ' shredding returns.
        RemoveLSOonExit()
    End Sub

    Private Sub PastroLSOsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastroLSOsToolStripMenuItem.Click
        'remove LSOs
        Dim RemoveLSOsThread As New Thread(AddressOf RemoveLSOs)
        RemoveLSOsThread.IsBackground = True
        RemoveLSOsThread.Start()

    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        Dim RemoveLSOsThread As New Thread(AddressOf RemoveLSOs)
        RemoveLSOsThread.IsBackground = True
        RemoveLSOsThread.Start()
    End Sub

    ''' <summary>
    ''' Repeats the choice made at load: the local file if present, otherwise a download.
    ''' </summary>
    Private Sub KontrolloPërXATTëReOfflineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KontrolloPërXATTëReOfflineToolStripMenuItem.Click
        If (File.Exists(FileXats) = False) Then

            Dim CheckXatsThread As Thread = New System.Threading.Thread(AddressOf CheckXats)
            CheckXatsThread.IsBackground = True

            CheckXatsThread.Start()
        Else
            Dim FillXatThread As Thread = New System.Threading.Thread(AddressOf FillXats)
            FillXatThread.IsBackground = True
            FillXatThread.Start()
        End If

    End Sub



    ''' <summary>
    ''' Undoes the tray state set by frmMain_Resize. The double-click handler below does the same.
    ''' </summary>
    Private Sub MerFokusinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MerFokusinToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        NotifyIcon1.Visible = False

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        NotifyIcon1.Visible = False
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' While minimized, the window leaves the taskbar and is reachable only through the tray
        ' icon.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
            Me.NotifyIcon1.Visible = True

        End If
    End Sub


End Class
