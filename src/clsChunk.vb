''' <summary>
''' Represents one byte range of a source file that is exported as its own numbered file. The
''' constructor sets the number, range and base name and marks the chunk selected, and filename adds
''' the number as a three-digit suffix. export copies the range from chunkMan.sourceFile in blocks
''' of the chosen buffer size, moving the status from 0 (Pending) to 1 (Working) to 2 (Done) and
''' refreshing the grid and progress. addToGrid shows these values as one row of frmMain.grid. save
''' writes the fields as key:value lines between start and end markers, and loadSelf reads them back
''' from the same kind of open file.
''' </summary>
Public Class clsChunk

    Private myNum As Double
    Private myOffset As Decimal
    Private mySize As Decimal
    Private myFilename As String
    Private myStatus As Byte
    Private mySelected As Boolean

    Public Property offset() As Decimal
        Get
            Return Me.myOffset
        End Get
        Set(ByVal value As Decimal)
            ' Int drops the fraction toward negative infinity, so 10.7 becomes 10; the constructor
            ' writes the field directly and skips this.
            Me.myOffset = Int(value)
        End Set
    End Property

    Public Property size() As Decimal
        Get
            Return Me.mySize
        End Get
        Set(ByVal value As Decimal)
            Me.mySize = Int(value)
        End Set
    End Property

    Public Property filename() As String
        Get
            ' Base name "movie.avi" with number 7 gives "movie.avi.007"; numbers above 999 just
            ' get more digits.
            Return Me.myFilename & "." & Format(myNum, "000")
        End Get
        Set(ByVal value As String)
            Me.myFilename = value
        End Set
    End Property

    Public Property checked() As Boolean
        Get
            Return Me.mySelected
        End Get
        Set(ByVal value As Boolean)
            Me.mySelected = value
        End Set
    End Property

    Public Sub addToGrid()
        ' This is the default for any status other than 0–2, e.g. 5 gives "Unknown (5)"; Trim
        ' removes the leading space Str puts before positive numbers.
        Dim stats As String = "Unknown (" & Trim(Str(myStatus)) & ")"
        Select Case myStatus
            Case 0 : stats = "Pending"
            Case 1 : stats = "Working"
            Case 2 : stats = "Done"
        End Select

        ' The end is inclusive: offset 100 and size 50 give a last byte of 149.
        Dim endPos As Decimal = offset + size - 1
        Dim item As New ListViewItem

        ' Subitems go after the item's own empty text, so the number lands in the second column.
        item.SubItems.Add(Trim(Str(myNum)))
        item.SubItems.Add(filename)
        item.SubItems.Add(Format(offset, "###,###,###,###,###,##0"))
        item.SubItems.Add(Format(endPos, "###,###,###,###,###,##0"))
        item.SubItems.Add(Format(size, "###,###,###,###,###,##0"))
        item.SubItems.Add(stats)
        item.Checked = mySelected
        frmMain.grid.Items.Add(item)

    End Sub

    Public Sub New(ByVal dblNum As Double, ByVal decOffset As Decimal, ByVal decSize As Decimal, ByVal strFilename As String)
        myNum = dblNum
        myOffset = decOffset
        mySize = decSize
        myFilename = strFilename
        ' Status stays 0, so a new chunk shows as Pending.
        mySelected = True
    End Sub

    Public Sub export()
        frmMain.status.Text = "Writing chunk " & Trim(Str(myNum)) & " --> " & filename
        frmMain.setProgress(myOffset, myOffset + mySize, myOffset)

        Dim chunkEnd As Decimal = myOffset + mySize
        Dim byteBufferSize As Decimal = convertToBytes(frmMain.cmbBufferSize.Text)

        ' A VB array bound is its upper index, so the buffer holds byteBufferSize + 1 bytes.
        Dim bytesFromFile() As Byte = New Byte(Convert.ToInt32(byteBufferSize)) {}
        Dim nextByteInChunk As Decimal = myOffset
        Dim bytesToRead As Integer
        Dim writePointer As Decimal = 0

        Dim fileRead As System.IO.FileStream = System.IO.File.OpenRead(chunkMan.sourceFile)
        Dim fileWrite As System.IO.FileStream = System.IO.File.OpenWrite(filename)
        ' OpenWrite does not truncate, so a longer file already there would keep its old tail.
        fileWrite.SetLength(0)

        myStatus = 1
        chunkMan.drawGrid()
        Debug.Print("chunk " & myNum & " starting export at byte " & nextByteInChunk)

        ' Both files are closed however the copy ends: done, aborted or failed.
        Try
            While nextByteInChunk <= chunkEnd
                ' Leaving here still runs the Finally block, so both files close, and the status
                ' stays 1.
                If chunkMan.abortExport Then Exit Sub

                fileRead.Position = Convert.ToInt64(nextByteInChunk)
                ' writePointer counts from the start of the chunk file, while nextByteInChunk is
                ' an absolute position in the source.
                fileWrite.Position = Convert.ToInt64(writePointer)

                ' Offset 0, size 250 and buffer 100 give reads of 100, 100 and 50; the next pass
                ' computes 0 and exits.
                If (nextByteInChunk + byteBufferSize <= chunkEnd) Then
                    bytesToRead = byteBufferSize
                Else
                    bytesToRead = chunkEnd - nextByteInChunk
                End If

                If bytesToRead = 0 Then Exit While

                For i As Integer = 0 To byteBufferSize
                    bytesFromFile(i) = 0
                Next

                fileRead.Read(bytesFromFile, 0, bytesToRead)
                fileWrite.Write(bytesFromFile, 0, bytesToRead)

                frmMain.setProgress(myOffset, chunkEnd, nextByteInChunk)
                ' Lets the form repaint the progress and run queued events between blocks.
                System.Windows.Forms.Application.DoEvents()

                nextByteInChunk = nextByteInChunk + bytesToRead
                writePointer = writePointer + bytesToRead
            End While

            ' Only reached when the loop ends without an abort.
            myStatus = 2
        Finally
            fileRead.Close()
            fileWrite.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WriteLine quotes each string, and Input in loadSelf strips those quotes again.
    ''' </summary>
    Public Sub save(ByRef f As Integer)
        WriteLine(f, "<start chunk>")
        WriteLine(f, "num:" & Trim(Str(myNum)))
        WriteLine(f, "offset:" & Trim(Str(myOffset)))
        WriteLine(f, "size:" & Trim(Str(mySize)))
        WriteLine(f, "filename:" & myFilename)
        WriteLine(f, "status:" & Trim(Str(myStatus)))
        WriteLine(f, "selected:" & Trim(Str(mySelected)))
        WriteLine(f, "</end chunk>")
    End Sub

    Public Sub loadSelf(ByRef f As Integer)
        Dim strNext As String = ""
        Dim length, pos As Integer

        pos = 0
        ' Lines without a colon, such as the start marker, are skipped; reading stops at the first
        ' line starting with "</".
        While Not EOF(f)
            Input(f, strNext)
            If strNext.Substring(0, 2) = "</" Then
                '*** end of chunk
                Exit Sub
            Else
                ' InStr is 1-based and only the first colon splits, so "filename:C:\a" gives pos
                ' 9, key "filename" and value "C:\a".
                pos = InStr(strNext, ":")
                If pos > 0 Then
                    Dim strVar As String = strNext.Substring(0, pos - 1)
                    length = strNext.Length - pos
                    Dim strVal As String = strNext.Substring(pos, length)

                    Select Case strVar.ToLower
                        Case "num"
                            ' The stored number is only compared, never replaced.
                            If Val(strVal) <> myNum Then
                                Debug.Print("Warning: i was chunk # " & myNum & " but reading data from .ssf file as chunk # " & strVal)
                            End If
                        Case "offset" : myOffset = Val(strVal)
                        Case "size" : mySize = Val(strVal)
                        Case "filename" : myFilename = strVal
                        ' CByte raises an error unless the value is a whole number from 0 to 255.
                        Case "status" : myStatus = CByte(strVal)
                        Case "selected"
                            ' Any value other than "true", in any case, leaves the chunk
                            ' unselected.
                            If strVal.ToLower = "true" Then
                                mySelected = True
                            Else
                                mySelected = False
                            End If
                    End Select
                End If
            End If
        End While
    End Sub

End Class
