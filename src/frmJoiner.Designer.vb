<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJoiner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJoiner))
        Me.lstJoin = New System.Windows.Forms.ListBox
        Me.btnAddFiles = New System.Windows.Forms.Button
        Me.btnJoin = New System.Windows.Forms.Button
        Me.txtDest = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnBrowseDest = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstJoin
        '
        Me.lstJoin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstJoin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstJoin.FormattingEnabled = True
        Me.lstJoin.Location = New System.Drawing.Point(12, 12)
        Me.lstJoin.Name = "lstJoin"
        Me.lstJoin.Size = New System.Drawing.Size(231, 353)
        Me.lstJoin.TabIndex = 0
        '
        'btnAddFiles
        '
        Me.btnAddFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnAddFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddFiles.Location = New System.Drawing.Point(249, 12)
        Me.btnAddFiles.Name = "btnAddFiles"
        Me.btnAddFiles.Size = New System.Drawing.Size(128, 27)
        Me.btnAddFiles.TabIndex = 14
        Me.btnAddFiles.Text = "Add Files"
        Me.btnAddFiles.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddFiles.UseVisualStyleBackColor = False
        '
        'btnJoin
        '
        Me.btnJoin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnJoin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJoin.Location = New System.Drawing.Point(308, 239)
        Me.btnJoin.Name = "btnJoin"
        Me.btnJoin.Size = New System.Drawing.Size(128, 27)
        Me.btnJoin.TabIndex = 15
        Me.btnJoin.Text = "Join"
        Me.btnJoin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnJoin.UseVisualStyleBackColor = False
        '
        'txtDest
        '
        Me.txtDest.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDest.Location = New System.Drawing.Point(253, 159)
        Me.txtDest.Name = "txtDest"
        Me.txtDest.Size = New System.Drawing.Size(204, 20)
        Me.txtDest.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Destination File"
        '
        'btnBrowseDest
        '
        Me.btnBrowseDest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBrowseDest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseDest.Location = New System.Drawing.Point(463, 156)
        Me.btnBrowseDest.Name = "btnBrowseDest"
        Me.btnBrowseDest.Size = New System.Drawing.Size(52, 27)
        Me.btnBrowseDest.TabIndex = 18
        Me.btnBrowseDest.Text = "Browse"
        Me.btnBrowseDest.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowseDest.UseVisualStyleBackColor = False
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Location = New System.Drawing.Point(249, 338)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(48, 27)
        Me.btnReset.TabIndex = 19
        Me.btnReset.Text = "Reset"
        Me.btnReset.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'frmJoiner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(524, 384)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnBrowseDest)
        Me.Controls.Add(Me.txtDest)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnJoin)
        Me.Controls.Add(Me.btnAddFiles)
        Me.Controls.Add(Me.lstJoin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmJoiner"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmJoiner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstJoin As System.Windows.Forms.ListBox
    Friend WithEvents btnAddFiles As System.Windows.Forms.Button
    Friend WithEvents btnJoin As System.Windows.Forms.Button
    Friend WithEvents txtDest As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseDest As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
End Class
