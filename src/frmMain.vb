''' <summary>
''' A Windows form that takes a source file, a destination and chunk and buffer sizes, and passes
''' grid events and button presses on to chunkMan, which analyses, exports and draws the grid.
''' Settings are saved to and loaded from a setup file: four quoted "key:value" lines, then a chunk
''' section that chunkMan writes and reads through the same open file number. saveFile is the
''' current setup path, shared by Save, Save As and Load. When it is empty, Save first asks for a
''' path.
''' </summary>
Public Class frmMain

 
    Private Sub btnBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseSource.Click
        Debug.Print("---")
        diagFileOpen.Filter = "All Files (*.*)|*.*"
        diagFileOpen.FileName = ""
        If diagFileOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtSource.Text = diagFileOpen.FileName
    End Sub

    Private Sub btnBrowseDest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseDest.Click
        diagFileSave.Filter = "All Files (*.*)|*.*"
        diagFileSave.FileName = ""
        If diagFileSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtDest.Text = diagFileSave.FileName
    End Sub

    Private Sub init()
        chunkMan.setupGrid()
        ' SelectedIndex 8 makes the ninth chunk size entry the default, so the list needs at least
        ' nine items or this assignment throws.
        cmbChunkSize.SelectedIndex = 8
        cmbBufferSize.SelectedIndex = 0
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub

    Private Sub grid_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles grid.ItemCheck
        chunkMan.setChecked(e.Index, grid.Items(e.Index).Checked)
    End Sub

    Private Sub btnAnalyize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyize.Click
        chunkMan.Analyize()
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Fixed offsets keep the grid's margins as the form is resized; an 800-pixel-wide form
        ' gives a 749-pixel grid.
        grid.Width = Me.Size.Width - 51
        grid.Height = Me.Size.Height - 257
        
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        chunkMan.checkAll()
    End Sub

    Private Sub btnSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplit.Click
        chunkMan.export()
    End Sub

    Public Sub setProgress(ByVal decMin As Decimal, ByVal decMax As Decimal, ByVal decCurrent As Decimal)
        Dim decValue As Decimal
        ' The position is scaled to a percentage of the range. For example, min 0, max 200 and
        ' current 50 give 25. Int rounds down, and the clamps keep the value between 0 and 100.
        decValue = 100 * (decCurrent - decMin) / (decMax - decMin)
        decValue = Int(decValue)
        If decValue < 0 Then decValue = 0
        If decValue > 100 Then decValue = 100
        progress.Value = CInt(decValue)
    End Sub

    Public Sub shutdown()
        status.Text = "Shutting down..."
        ' Runs the Windows shutdown command with /s, which shuts the machine down, not just this
        ' program.
        Process.Start("ShutDown", "/s")
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' Clears chunkMan's state first, so init rebuilds an empty grid and restores the default
        ' sizes.
        chunkMan.reset()
        txtSource.Text = ""
        txtDest.Text = ""
        init()
    End Sub

    Private Sub ReApplyDestinationToSelectedItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReApplyDestinationToSelectedItemsToolStripMenuItem.Click, btnReApply.Click
        chunkMan.resetDests()
    End Sub

    Private Sub JoinFilesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JoinFilesToolStripMenuItem1.Click
        My.Forms.frmJoiner.Show()
    End Sub
    ''' <summary>
    ''' Path of the current setup file. An empty string means none has been chosen yet, so Save goes
    ''' through saveAs.
    ''' </summary>
    Public saveFile As String = ""

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If saveFile = "" Then
            saveAs()
        Else
            save()
        End If
    End Sub

    Private Sub save()
        Dim FileNum As Integer
        FileNum = FreeFile()

        ' Output mode replaces any existing contents. WriteLine writes each string in quotes, and
        ' Input in loadFile strips them again.
        FileOpen(FileNum, saveFile, OpenMode.Output)
        WriteLine(FileNum, "source:" & txtSource.Text)
        WriteLine(FileNum, "dest:" & txtDest.Text)
        WriteLine(FileNum, "chunksize:" & cmbChunkSize.Text)
        WriteLine(FileNum, "buffersize:" & cmbBufferSize.Text)
        ' loadFile only hands over to chunk loading after a line reading "<chunks>", so this
        ' section must contain that marker to load back.
        chunkMan.saveChunks(FileNum)
        FileClose(FileNum)

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        saveAs()
    End Sub

    Private Sub saveAs()
        Me.diagFileSave.OverwritePrompt = True
        Me.diagFileSave.Filter = "Splitter Setup Files (*.ssf)|*.ssf|All Files (*.*)|*.*"
        ' Prefills the dialog with the current setup path, so Save As starts from the file last
        ' saved or loaded.
        Me.diagFileSave.FileName = saveFile
        If Me.diagFileSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        saveFile = diagFileSave.FileName
        If saveFile = "" Then Exit Sub
        save()
    End Sub

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Me.diagFileOpen.Filter = "Splitter Setup Files (*.ssf)|*.ssf|All Files (*.*)|*.*"
        Me.diagFileOpen.FileName = saveFile
        If Me.diagFileOpen.ShowDialog() <> DialogResult.OK Then Exit Sub

        If diagFileOpen.FileName = "" Then Exit Sub
        loadFile(diagFileOpen.FileName)


    End Sub

    Private Sub loadFile(ByVal strFilename As String)
        Dim FileNum As Integer
        FileNum = FreeFile()
        FileOpen(FileNum, strFilename, OpenMode.Input)

        Dim Separator As Integer
        Dim line As String = ""
        ' Set before reading, so a later Save overwrites the file just loaded.
        saveFile = strFilename
        Do Until EOF(FileNum)

            Input(FileNum, line)
            ' InStr is 1-based, so only the first colon splits the line. For "dest:C:\out\a.bin",
            ' Separator is 5, key is "dest", strLen is 12 and value is "C:\out\a.bin", which keeps
            ' the drive colon.
            Separator = InStr(line, ":")
            If Separator > 0 Then
                Dim value As String
                Dim key As String
                key = line.Substring(0, Separator - 1)
                Dim strLen As Integer = line.Length - Separator
                value = line.Substring(Separator, strLen)
                ' Keys match without regard to case, and unknown keys are ignored.
                Select Case key.ToLower
                    Case "source"
                        txtSource.Text = value
                    Case "dest"
                        txtDest.Text = value
                    Case "chunksize"
                        cmbChunkSize.Text = value
                    Case "buffersize"
                        cmbBufferSize.Text = value
                End Select
            End If
            ' The marker has no colon, so it skips the block above. loadChunks reads on from the
            ' same file number, and the loop carries on from wherever it leaves the file.
            If line.ToLower = "<chunks>" Then
                chunkMan.loadChunks(FileNum)
            End If

        Loop

        FileClose(FileNum)
        ' Copies the loaded source path into chunkMan before the grid is redrawn from the loaded
        ' chunks.
        chunkMan.sourceFile = txtSource.Text
        chunkMan.drawGrid()       
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        MsgBox("Another fine product of the Sirius, Cybernetics Corporation." & ControlChars.NewLine & "Well... no actually Northwind Tools!" & ControlChars.NewLine & "www.northwindtools.example" & ControlChars.NewLine & "Version " & Application.ProductVersion.ToString())
    End Sub
End Class
