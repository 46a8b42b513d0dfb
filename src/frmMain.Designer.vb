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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.diagFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.diagFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBrowseSource = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDest = New System.Windows.Forms.TextBox()
        Me.btnBrowseDest = New System.Windows.Forms.Button()
        Me.grid = New System.Windows.Forms.ListView()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnAnalyize = New System.Windows.Forms.Button()
        Me.cmbChunkSize = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoShutdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShutdownWhenDoneSplittingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShutdownWhenDoneJoiningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StuffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReApplyDestinationToSelectedItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JoinFilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSplit = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbBufferSize = New System.Windows.Forms.ComboBox()
        Me.btnReApply = New System.Windows.Forms.Button()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'diagFileOpen
        '
        Me.diagFileOpen.FileName = "OpenFileDialog1"
        '
        'txtSource
        '
        Me.txtSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSource.Location = New System.Drawing.Point(21, 55)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(359, 20)
        Me.txtSource.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Source File (File to be split)"
        '
        'btnBrowseSource
        '
        Me.btnBrowseSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBrowseSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseSource.Location = New System.Drawing.Point(386, 52)
        Me.btnBrowseSource.Name = "btnBrowseSource"
        Me.btnBrowseSource.Size = New System.Drawing.Size(52, 27)
        Me.btnBrowseSource.TabIndex = 1
        Me.btnBrowseSource.Text = "Browse"
        Me.btnBrowseSource.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowseSource.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Destination File Location && Prefix"
        '
        'txtDest
        '
        Me.txtDest.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDest.Location = New System.Drawing.Point(21, 94)
        Me.txtDest.Name = "txtDest"
        Me.txtDest.Size = New System.Drawing.Size(359, 20)
        Me.txtDest.TabIndex = 2
        '
        'btnBrowseDest
        '
        Me.btnBrowseDest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBrowseDest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseDest.Location = New System.Drawing.Point(386, 91)
        Me.btnBrowseDest.Name = "btnBrowseDest"
        Me.btnBrowseDest.Size = New System.Drawing.Size(52, 27)
        Me.btnBrowseDest.TabIndex = 3
        Me.btnBrowseDest.Text = "Browse"
        Me.btnBrowseDest.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowseDest.UseVisualStyleBackColor = False
        '
        'grid
        '
        Me.grid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grid.CheckBoxes = True
        Me.grid.Location = New System.Drawing.Point(21, 205)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(494, 289)
        Me.grid.TabIndex = 10
        Me.grid.UseCompatibleStateImageBehavior = False
        Me.grid.View = System.Windows.Forms.View.List
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect.Location = New System.Drawing.Point(21, 171)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(71, 28)
        Me.btnSelect.TabIndex = 7
        Me.btnSelect.Text = "All / None"
        Me.btnSelect.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnAnalyize
        '
        Me.btnAnalyize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnAnalyize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnalyize.Location = New System.Drawing.Point(189, 172)
        Me.btnAnalyize.Name = "btnAnalyize"
        Me.btnAnalyize.Size = New System.Drawing.Size(128, 27)
        Me.btnAnalyize.TabIndex = 8
        Me.btnAnalyize.Text = "Analyize"
        Me.btnAnalyize.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAnalyize.UseVisualStyleBackColor = False
        '
        'cmbChunkSize
        '
        Me.cmbChunkSize.FormattingEnabled = True
        Me.cmbChunkSize.Items.AddRange(New Object() {"650 KB", "720 KB", "1.44 MB", "5 MB", "10 MB", "15 MB", "650 MB", "700 MB", "4.37 GB", "7.96 GB"})
        Me.cmbChunkSize.Location = New System.Drawing.Point(21, 144)
        Me.cmbChunkSize.Name = "cmbChunkSize"
        Me.cmbChunkSize.Size = New System.Drawing.Size(114, 21)
        Me.cmbChunkSize.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Chunk Size (Size of each file)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.progress, Me.status, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 497)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(537, 22)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'progress
        '
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(100, 16)
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.AutoShutdownToolStripMenuItem, Me.StuffToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(537, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(35, 20)
        Me.ToolStripMenuItem1.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LoadToolStripMenuItem.Text = "&Load"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'AutoShutdownToolStripMenuItem
        '
        Me.AutoShutdownToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShutdownWhenDoneSplittingToolStripMenuItem, Me.ShutdownWhenDoneJoiningToolStripMenuItem})
        Me.AutoShutdownToolStripMenuItem.Name = "AutoShutdownToolStripMenuItem"
        Me.AutoShutdownToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.AutoShutdownToolStripMenuItem.Text = "&Auto Shutdown"
        '
        'ShutdownWhenDoneSplittingToolStripMenuItem
        '
        Me.ShutdownWhenDoneSplittingToolStripMenuItem.CheckOnClick = True
        Me.ShutdownWhenDoneSplittingToolStripMenuItem.Name = "ShutdownWhenDoneSplittingToolStripMenuItem"
        Me.ShutdownWhenDoneSplittingToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ShutdownWhenDoneSplittingToolStripMenuItem.Text = "Shutdown when done &splitting"
        '
        'ShutdownWhenDoneJoiningToolStripMenuItem
        '
        Me.ShutdownWhenDoneJoiningToolStripMenuItem.CheckOnClick = True
        Me.ShutdownWhenDoneJoiningToolStripMenuItem.Name = "ShutdownWhenDoneJoiningToolStripMenuItem"
        Me.ShutdownWhenDoneJoiningToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ShutdownWhenDoneJoiningToolStripMenuItem.Text = "Shutdown when done &joining"
        '
        'StuffToolStripMenuItem
        '
        Me.StuffToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReApplyDestinationToSelectedItemsToolStripMenuItem, Me.JoinFilesToolStripMenuItem1, Me.AboutToolStripMenuItem1})
        Me.StuffToolStripMenuItem.Name = "StuffToolStripMenuItem"
        Me.StuffToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.StuffToolStripMenuItem.Text = "&Stuff"
        '
        'ReApplyDestinationToSelectedItemsToolStripMenuItem
        '
        Me.ReApplyDestinationToSelectedItemsToolStripMenuItem.Name = "ReApplyDestinationToSelectedItemsToolStripMenuItem"
        Me.ReApplyDestinationToSelectedItemsToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ReApplyDestinationToSelectedItemsToolStripMenuItem.Text = "&Re-Apply Destination to Selected Items"
        '
        'JoinFilesToolStripMenuItem1
        '
        Me.JoinFilesToolStripMenuItem1.Name = "JoinFilesToolStripMenuItem1"
        Me.JoinFilesToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.JoinFilesToolStripMenuItem1.Text = "&Join Files"
        '
        'btnSplit
        '
        Me.btnSplit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSplit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplit.Location = New System.Drawing.Point(388, 171)
        Me.btnSplit.Name = "btnSplit"
        Me.btnSplit.Size = New System.Drawing.Size(128, 27)
        Me.btnSplit.TabIndex = 9
        Me.btnSplit.Text = "Export Selected"
        Me.btnSplit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSplit.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(426, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Buffer Size (Ram)"
        '
        'cmbBufferSize
        '
        Me.cmbBufferSize.FormattingEnabled = True
        Me.cmbBufferSize.Items.AddRange(New Object() {"1 KB", "10 KB", "100 KB", "1 MB", "10 MB", "1 GB"})
        Me.cmbBufferSize.Location = New System.Drawing.Point(401, 144)
        Me.cmbBufferSize.Name = "cmbBufferSize"
        Me.cmbBufferSize.Size = New System.Drawing.Size(114, 21)
        Me.cmbBufferSize.TabIndex = 6
        '
        'btnReApply
        '
        Me.btnReApply.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnReApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReApply.Location = New System.Drawing.Point(263, 117)
        Me.btnReApply.Margin = New System.Windows.Forms.Padding(0)
        Me.btnReApply.Name = "btnReApply"
        Me.btnReApply.Size = New System.Drawing.Size(117, 23)
        Me.btnReApply.TabIndex = 4
        Me.btnReApply.Text = "ReApply to Selected"
        Me.btnReApply.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReApply.UseVisualStyleBackColor = False
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.AboutToolStripMenuItem1.Text = "&About"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(537, 519)
        Me.Controls.Add(Me.btnReApply)
        Me.Controls.Add(Me.cmbBufferSize)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSplit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbChunkSize)
        Me.Controls.Add(Me.btnAnalyize)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.btnBrowseDest)
        Me.Controls.Add(Me.txtDest)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowseSource)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSource)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Splitter"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents diagFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents diagFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseSource As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDest As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseDest As System.Windows.Forms.Button
    Friend WithEvents grid As System.Windows.Forms.ListView
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnAnalyize As System.Windows.Forms.Button
    Friend WithEvents cmbChunkSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents progress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSplit As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbBufferSize As System.Windows.Forms.ComboBox
    Friend WithEvents AutoShutdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutdownWhenDoneSplittingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutdownWhenDoneJoiningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StuffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReApplyDestinationToSelectedItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JoinFilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnReApply As System.Windows.Forms.Button
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
