''' <summary>
''' Concatenates the files listed in lstJoin, in list order, into the destination named in txtDest.
''' The browse handler picks the destination and sets appendToDest, which decides whether the join
''' starts after the existing content or empties the file first. joinFiles opens the destination
''' once and passes it to mergeFile for each listed file. The form-level writeByte is the shared
''' write position: joinFiles sets it to the destination length or 0, and mergeFile advances it by
''' each block, so each file starts right where the previous one ended.
''' </summary>
Public Class frmJoiner

    Dim writeByte As Decimal = 0
    Dim appendToDest As Boolean = False

    Private Sub btnBrowseDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDest.Click
        With frmMain.diagFileSave
            ' The form asks its own append-or-overwrite question below.
            .OverwritePrompt = False
            .Filter = "All Files (*.*)|*.*"
            .FileName = ""
            ' Cancelling leaves txtDest and appendToDest unchanged.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            If System.IO.File.Exists(.FileName) Then
                Dim yn = MsgBox("Would you like to append to this file?" & vbCrLf & _
                                "   Yes = Append" & vbCrLf & _
                                "    No = Overwrite" & vbCrLf & _
                                "Cancel = Do nothing", MsgBoxStyle.YesNoCancel)
                If yn = MsgBoxResult.Yes Then
                    appendToDest = True
                ElseIf yn = MsgBoxResult.No Then
                    appendToDest = False
                ElseIf yn = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            Else
                ' A file that does not exist yet has nothing to append to.
                appendToDest = False
            End If
            txtDest.Text = .FileName
        End With
    End Sub

    Private Sub btnAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFiles.Click
        With frmMain.diagFileOpen
            .Multiselect = True
            .Filter = "All Files (*.*)|*.*"
            .FileName = ""
            .ShowDialog()
            ' Files are added after existing entries, and a file picked twice is joined twice.
            For Each file In .FileNames
                lstJoin.Items.Add(file)
            Next
        End With
    End Sub

    Private Sub btnJoin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJoin.Click
        joinFiles()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        lstJoin.Items.Clear()
    End Sub

    Private Sub joinFiles()
        ' A buffer of 0 bytes would copy nothing and still report the join done.
        If convertToBytes(frmMain.cmbBufferSize.Text) = 0 Then
            frmMain.status.Text = "The buffer size must be more than 0 bytes."
            Exit Sub
        End If
        ' A 1,000-byte destination in append mode makes the first file start at byte 1000.
        If appendToDest Then writeByte = FileLen(txtDest.Text) Else writeByte = 0
        Dim fo As System.IO.FileStream = System.IO.File.OpenWrite(txtDest.Text)
        ' OpenWrite does not truncate, so without this a shorter join would keep the old tail.
        If Not appendToDest Then fo.SetLength(0)

        ' Join and Reset are off while this join holds the destination and reads the list, and the
        ' destination is closed however the join ends.
        btnJoin.Enabled = False
        btnReset.Enabled = False
        Try
            For i = 0 To lstJoin.Items.Count - 1
                Dim fileName As String = lstJoin.Items.Item(i)
                mergeFile(fileName, fo)
            Next
        Finally
            fo.Close()
            btnJoin.Enabled = True
            btnReset.Enabled = True
        End Try
        ' Only reached when every file merged; an error passes through after the Finally block.
        frmMain.status.Text = "Done Joining Files"
        If frmMain.ShutdownWhenDoneJoiningToolStripMenuItem.Checked Then frmMain.shutdown()
    End Sub

    Private Sub mergeFile(ByVal fileName As String, ByVal fo As System.IO.FileStream)
        Dim byteBufferSize As Decimal

        byteBufferSize = convertToBytes(frmMain.cmbBufferSize.Text)
        Dim fr As System.IO.FileStream = System.IO.File.OpenRead(fileName)
        ' The array bound is its upper index, so the buffer holds byteBufferSize + 1 bytes.
        Dim bytesFromFile() As Byte = New Byte(Convert.ToInt32(byteBufferSize)) {}

        Dim nextByte As Decimal = 0
        Dim lenF As Decimal = fr.Length
        Dim bytesToRead As Decimal

        frmMain.status.Text = "Merging " & fileName
        While nextByte <= lenF
            fr.Position = Convert.ToInt64(nextByte)
            ' writeByte carries across files, so it is not reset here.
            fo.Position = Convert.ToInt64(writeByte)

            ' A 250-byte file with a 100-byte buffer gives reads of 100, 100 and 50; the next pass
            ' computes 0 and exits, and an empty file exits on the first pass.
            If (nextByte + byteBufferSize <= lenF) Then
                bytesToRead = byteBufferSize
            Else
                bytesToRead = lenF - nextByte
            End If

            If bytesToRead = 0 Then Exit While

            For i As Integer = 0 To byteBufferSize
                bytesFromFile(i) = 0
            Next

            fr.Read(bytesFromFile, 0, bytesToRead)
            fo.Write(bytesFromFile, 0, bytesToRead)

            ' Progress runs from 0 to the current file's length, so it restarts for each file.
            frmMain.setProgress(0, lenF, nextByte)
            System.Windows.Forms.Application.DoEvents()

            nextByte = nextByte + bytesToRead
            writeByte = writeByte + bytesToRead
        End While

        fr.Close()
    End Sub


End Class
