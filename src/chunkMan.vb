''' <summary>
''' Splits a source file into fixed-size chunks and manages them through the main form. The chunks
''' are held in one module-level list of clsChunk objects. Analyize reads the file and chunk size
''' from the form and builds the list. drawGrid rebuilds the list view from it, and the check,
''' destination and export routines act on the checked chunks. saveChunks and loadChunks write and
''' rebuild the same list through an open file number, using "&lt;chunks&gt;" markers.
''' </summary>
Module chunkMan
    Dim myChunkList As New ArrayList 'Holds all the chunks.
    Public sourceFile As String 'Holds the name of the source file
    Public abortExport As Boolean = False

    'resets to default settings for more chunks
    Public Sub reset()
        myChunkList = New ArrayList
        sourceFile = Nothing
        abortExport = False
        ' Restoring this caption matters because export() uses the button text to decide between
        ' starting and aborting.
        frmMain.btnSplit.Text = "Export Selected"
    End Sub

    'creates the gridview columns.
    Public Sub setupGrid()
        ' Static keeps its value across calls, so after the first build the current (possibly
        ' user-resized) column widths are read back before Clear wipes the columns.
        Static columnsAdded As Boolean
        Dim colWidth() As Integer
        ReDim colWidth(6)

        'defines the grid view
        With frmMain.grid
            If columnsAdded = True Then
                For i As Integer = 0 To 6
                    colWidth(i) = .Columns.Item(i).Width
                Next i
            Else
                colWidth(0) = 20
                colWidth(1) = 30
                colWidth(2) = 130
                colWidth(3) = 100
                colWidth(4) = 100
                colWidth(5) = 100
                colWidth(6) = 100
            End If

            ' Clear removes both items and columns, so the seven columns are re-added every time.
            .Clear()
            .View = View.Details
            .Columns.Add(" ", colWidth(0), HorizontalAlignment.Center)
            .Columns.Add("#", colWidth(1), HorizontalAlignment.Left)
            .Columns.Add("Filename", colWidth(2), HorizontalAlignment.Left)
            .Columns.Add("First Byte", colWidth(3), HorizontalAlignment.Left)
            .Columns.Add("Last Byte", colWidth(4), HorizontalAlignment.Left)
            .Columns.Add("Size", colWidth(5), HorizontalAlignment.Left)
            .Columns.Add("Status", colWidth(6), HorizontalAlignment.Left)
        End With
        columnsAdded = True
    End Sub

    ''' <summary>
    ''' Stores the opposite of the value passed in.
    ''' </summary>
    Public Sub setChecked(ByVal chunkNum As Double, ByVal boolChecked As Boolean)
        If chunkNum >= 0 And chunkNum <= myChunkList.Count Then
            myChunkList.Item(chunkNum).checked = Not (boolChecked)
        End If
    End Sub

    'analyizes the current source file
    Public Sub Analyize()
        ' Each analysis starts from an empty list, so earlier chunks and their checks are
        ' discarded.
        reset()
        sourceFile = frmMain.txtSource.Text
        Dim totalSize As Double = FileLen(sourceFile)
        frmMain.status.Text = Format(totalSize, "###,###,###,###,###,###") & " Total Bytes."

        Dim chunkSize As Double = convertToBytes(frmMain.cmbChunkSize.Text)
        ' A size of 0 would give an endless number of chunks.
        If chunkSize = 0 Then
            frmMain.status.Text = "The chunk size must be more than 0 bytes."
            drawGrid()
            Exit Sub
        End If

        ' This rounds up to a whole chunk count: 2500 bytes with 1000-byte chunks gives 2.5, then
        ' 3.5, then 3 chunks.
        Dim numChunks As Double = (totalSize / chunkSize)
        If Int(numChunks) <> numChunks Then
            numChunks += 1 'for to nearest
            numChunks = Int(numChunks)
        End If
        Dim offset As Decimal = 0
        Dim size As Decimal = 0
        Dim i As Double
        With frmMain
            For i = 0 To numChunks - 1
                Application.DoEvents()
                If i = 0 Then
                    offset = 0
                Else
                    ' Each chunk begins where the previous one ends, so the chunks are contiguous
                    ' with no gaps or overlap.
                    offset = myChunkList.Item(i - 1).offset + myChunkList.Item(i - 1).size
                End If
                size = chunkSize
                ' Only the last chunk can be cut short: in the 2500/1000 example it starts at 2000
                ' and gets 500 bytes.
                If (offset + size) > totalSize Then size = (totalSize - offset)
                Dim chunk As New clsChunk(i, offset, size, .txtDest.Text)

                myChunkList.Add(chunk)
            Next i
        End With
        drawGrid()

    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from the list on every call rather than updating rows in place.
    ''' </summary>
    Public Sub drawGrid()
        setupGrid()
        Dim i As Double
        For i = 0 To myChunkList.Count - 1
            myChunkList(i).addToGrid()
        Next i
    End Sub

    'convert the chunksize to Bytes.
    Public Function convertToBytes(ByVal strChunkSize As String) As Decimal
        ' 1: kb 2: mb, 3: gb, 4: tb
        strChunkSize = Trim(LCase(strChunkSize))
        Dim unit As Byte = 0
        ' The unit checks run in order, so a later match overrides an earlier one; with no unit
        ' found, the amount is taken as plain bytes.
        If InStr(1, strChunkSize, "kb") > 0 Then unit = 1
        If InStr(1, strChunkSize, "mb") > 0 Then unit = 2
        If InStr(1, strChunkSize, "gb") > 0 Then unit = 3
        If InStr(1, strChunkSize, "tb") > 0 Then unit = 4
        ' Starting from "0" makes a string with no digits parse as 0, which callers reject as a
        ' size.
        Dim digits As String = "0"
        Dim amount As Double = 0
        Dim character As String = ""
        Dim i As Integer = 0

        For i = 1 To Len(strChunkSize)
            character = Mid(strChunkSize, i, 1)
            ' Keeps only digits and dots, so "1.5 mb" becomes "01.5", giving 1.5 and then 1.5 ×
            ' 1048576 = 1572864 bytes.
            If Val(character) > 0 Or character = "0" Or character = "." Then
                digits = digits & character
            End If
        Next i
        amount = Val(digits)
        convertToBytes = CDec(amount)
        Select Case unit
            Case 1 'kb
                convertToBytes = CDec(amount * 1024)
            Case 2 'mb
                convertToBytes = CDec(amount * 1048576)
            Case 3 'gb
                convertToBytes = CDec(amount * 1073741824)
            Case 4 'TB
                convertToBytes = CDec(amount * 1099511627776)
        End Select
    End Function

    Public Sub resetDests()
        Dim i As Double
        For i = 0 To myChunkList.Count - 1
            ' Only checked chunks take the destination currently typed on the form.
            If myChunkList.Item(i).checked Then
                myChunkList.Item(i).filename = frmMain.txtDest.Text
            End If
        Next i
        drawGrid()
    End Sub

    Public Sub checkAll()
        Dim i As Double
        ' This works as a toggle: if any chunk is checked, all are unchecked; only when none are
        ' checked are all checked.
        Dim setToUnChecked As Boolean = False
        For i = 0 To myChunkList.Count - 1
            If myChunkList.Item(i).checked Then
                setToUnChecked = True
                Exit For
            End If
        Next i

        For i = 0 To myChunkList.Count - 1
            If setToUnChecked = True Then
                myChunkList.Item(i).checked = False
            Else
                myChunkList.Item(i).checked = True
            End If
        Next
        drawGrid()
    End Sub

    'exports the selected items
    Public Sub export()
        'export selected
        If LCase(frmMain.btnSplit.Text) = "export selected" Then
            ' A buffer of 0 bytes would copy nothing and still mark each chunk done.
            If convertToBytes(frmMain.cmbBufferSize.Text) = 0 Then
                frmMain.status.Text = "The buffer size must be more than 0 bytes."
                Exit Sub
            End If
            frmMain.btnSplit.Text = "Abort"
            abortExport = False
            Dim i As Double

            For i = 0 To myChunkList.Count - 1
                If myChunkList.Item(i).checked Then myChunkList.Item(i).export()
                ' The grid is redrawn after each chunk so its status column shows progress.
                drawGrid()
                ' The abort flag is set by the Else branch below; clsChunk.export stops the current
                ' chunk at its next buffer, and no further chunk is started.
                If abortExport = True Then
                    Exit For
                End If
            Next i
            ' The Else branch has already shown the abort; an aborted export is not done.
            If abortExport Then Exit Sub
            frmMain.status.Text = "Done"
            frmMain.btnSplit.Text = "Export Selected"
            frmMain.progress.Value = 0
            'shutdown if the shutdown checkbox is checked
            If frmMain.ShutdownWhenDoneSplittingToolStripMenuItem.Checked Then
                frmMain.shutdown()
            End If
        Else
            frmMain.btnSplit.Text = "Export Selected"
            abortExport = True
            frmMain.status.Text = "Aborted"
            frmMain.progress.Value = 0
        End If

    End Sub

    'saves the chunk information
    'f is the open file stream
    Public Sub saveChunks(ByRef f As Integer)
        ' These markers bracket the per-chunk records; loadChunks stops reading at the closing
        ' one.
        WriteLine(f, "<chunks>")
        Dim i As Integer
        For i = 0 To myChunkList.Count - 1
            myChunkList.Item(i).save(f)
        Next i
        WriteLine(f, "</chunks>")
    End Sub

    Public Sub loadChunks(ByRef f As Integer)
        reset() 'clean up old data
        Dim line As String = ""
        ' After reset the list is empty, so this starts at -1 and the first loaded chunk gets
        ' number 0.
        Dim chunkNum As Double = myChunkList.Count - 1
        Do While Not EOF(f)
            Input(f, line)
            If line.ToLower = "<start chunk>" Then
                chunkNum += 1
                ' A blank chunk is added first, then loadSelf fills in its fields from the
                ' following records in the same file.
                Dim chunk As New clsChunk(chunkNum, 0, 0, "")
                myChunkList.Add(chunk)
                myChunkList(chunkNum).loadSelf(f)
            End If


            If line.ToLower = "</chunks>" Then
                Exit Do
            End If
        Loop
    End Sub


End Module
