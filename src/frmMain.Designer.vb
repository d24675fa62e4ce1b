<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbl = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.XatMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.RadioOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KontrolloPërXATTëReToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KontrolloPërXATTëReOfflineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PërPrograminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MjeteTjeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HiqGjithXatetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PastroLSOsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FshiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.pnl = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MerFokusinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnl.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl, Me.lblInfo, Me.ToolStripSplitButton1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 524)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(666, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbl
        '
        Me.lbl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbl.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.IsLink = True
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(297, 17)
        Me.lbl.Text = "by Fenlow (msn: fenlow@fenlow.example )"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInfo
        '
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(273, 17)
        Me.lblInfo.Spring = True
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(81, 20)
        Me.ToolStripSplitButton1.Text = "Pastro LSOs"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XatMenu, Me.RadioOnlineToolStripMenuItem, Me.HelpToolStripMenuItem, Me.MjeteTjeraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(666, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'XatMenu
        '
        Me.XatMenu.Name = "XatMenu"
        Me.XatMenu.Size = New System.Drawing.Size(74, 20)
        Me.XatMenu.Text = "XAT CHATS"
        '
        'RadioOnlineToolStripMenuItem
        '
        Me.RadioOnlineToolStripMenuItem.Name = "RadioOnlineToolStripMenuItem"
        Me.RadioOnlineToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.RadioOnlineToolStripMenuItem.Text = "&Radio Online"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KontrolloPërXATTëReOfflineToolStripMenuItem, Me.PërPrograminToolStripMenuItem, Me.ToolStripSeparator2, Me.KontrolloPërXATTëReToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.HelpToolStripMenuItem.Text = "&Ndihmë"
        '
        'KontrolloPërXATTëReToolStripMenuItem
        '
        Me.KontrolloPërXATTëReToolStripMenuItem.Name = "KontrolloPërXATTëReToolStripMenuItem"
        Me.KontrolloPërXATTëReToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.KontrolloPërXATTëReToolStripMenuItem.Text = "Kontrollo për XAT të Re (Online)"
        '
        'KontrolloPërXATTëReOfflineToolStripMenuItem
        '
        Me.KontrolloPërXATTëReOfflineToolStripMenuItem.Name = "KontrolloPërXATTëReOfflineToolStripMenuItem"
        Me.KontrolloPërXATTëReOfflineToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.KontrolloPërXATTëReOfflineToolStripMenuItem.Text = "Kontrollo për XAT të Re (Offline)"
        '
        'PërPrograminToolStripMenuItem
        '
        Me.PërPrograminToolStripMenuItem.Name = "PërPrograminToolStripMenuItem"
        Me.PërPrograminToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PërPrograminToolStripMenuItem.Text = "Për programin"
        '
        'MjeteTjeraToolStripMenuItem
        '
        Me.MjeteTjeraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HiqGjithXatetToolStripMenuItem, Me.ToolStripSeparator1, Me.PastroLSOsToolStripMenuItem})
        Me.MjeteTjeraToolStripMenuItem.Name = "MjeteTjeraToolStripMenuItem"
        Me.MjeteTjeraToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.MjeteTjeraToolStripMenuItem.Text = "&Mjete tjera"
        '
        'HiqGjithXatetToolStripMenuItem
        '
        Me.HiqGjithXatetToolStripMenuItem.Name = "HiqGjithXatetToolStripMenuItem"
        Me.HiqGjithXatetToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.HiqGjithXatetToolStripMenuItem.Text = "&Hiq gjith xatet"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'PastroLSOsToolStripMenuItem
        '
        Me.PastroLSOsToolStripMenuItem.Name = "PastroLSOsToolStripMenuItem"
        Me.PastroLSOsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.PastroLSOsToolStripMenuItem.Text = "&Pastro LSOs"
        '
        'TabControl1
        '
        Me.TabControl1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 500)
        Me.TabControl1.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FshiToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(105, 26)
        '
        'FshiToolStripMenuItem
        '
        Me.FshiToolStripMenuItem.Name = "FshiToolStripMenuItem"
        Me.FshiToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.FshiToolStripMenuItem.Text = "Fshi"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnl)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(658, 475)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.Label1)
        Me.pnl.Controls.Add(Me.PictureBox1)
        Me.pnl.Location = New System.Drawing.Point(131, 65)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(378, 259)
        Me.pnl.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(108, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Loading database..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(153, 53)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "XATS"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MerFokusinToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(143, 48)
        '
        'MerFokusinToolStripMenuItem
        '
        Me.MerFokusinToolStripMenuItem.Name = "MerFokusinToolStripMenuItem"
        Me.MerFokusinToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.MerFokusinToolStripMenuItem.Text = "&Mer Fokusin"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 546)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XATS"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnl.ResumeLayout(False)
        Me.pnl.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents XatMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KontrolloPërXATTëReToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PërPrograminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FshiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioOnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MjeteTjeraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HiqGjithXatetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastroLSOsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KontrolloPërXATTëReOfflineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MerFokusinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
