' The tests drive the program's own forms, the default instances that chunkMan and clsChunk
' use, so they run one at a time, and the forms are disposed when all have run: under Mono a
' form left to the finalizer can fail as the tests end.
<CollectionDefinition("forms")>
Public Class FormsCollection
    Implements ICollectionFixture(Of FormsCollection), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        splitter.My.MyProject.Forms.frmJoiner = Nothing
        splitter.My.MyProject.Forms.frmMain = Nothing
    End Sub
End Class

Module Helpers

    ReadOnly Property Main As splitter.frmMain
        Get
            Dim form = splitter.My.MyProject.Forms.frmMain
            If Not form.Visible Then form.Show()
            Return form
        End Get
    End Property

    Function TempDir() As String
        Dim dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Function MakeFile(ByVal name As String, ByVal length As Integer) As Byte()
        Dim data(length - 1) As Byte
        For i = 0 To length - 1
            data(i) = CByte((i * 7 + i \ 256) Mod 256)
        Next
        File.WriteAllBytes(name, data)
        Return data
    End Function

    Function Slice(ByVal data As Byte(), ByVal offset As Integer, ByVal length As Integer) As Byte()
        Dim part(length - 1) As Byte
        Array.Copy(data, offset, part, 0, length)
        Return part
    End Function

    ''' <summary>Fills in a 2500-byte source and the destination prefix DEST, then clicks Analyize.</summary>
    Function Analyize(ByVal dir As String, Optional ByVal chunkSize As String = "1 KB") As Byte()
        Dim data = MakeFile(Path.Combine(dir, "source.bin"), 2500)
        With Main
            .txtSource.Text = Path.Combine(dir, "source.bin")
            .txtDest.Text = Path.Combine(dir, "DEST")
            .cmbChunkSize.Text = chunkSize
            .cmbBufferSize.Text = "1 KB"
            .btnAnalyize.PerformClick()
        End With
        Return data
    End Function

    Function Cell(ByVal row As Integer, ByVal column As Integer) As String
        Return Main.grid.Items(row).SubItems(column).Text
    End Function

    ' Each row of the grid as its cells' text and its check.
    Function Rows() As String()
        Return Main.grid.Items.Cast(Of ListViewItem)().Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text)) & "|" & item.Checked).ToArray()
    End Function

    ' Load has no path to it but its file dialog, so the tests call the method behind it.
    Sub LoadSetup(ByVal name As String)
        GetType(splitter.frmMain).GetMethod("loadFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, New Object() {name})
    End Sub

    ' File > Save to setup.ssf, File > New, then loading it back.
    Sub SaveNewAndLoad(ByVal dir As String)
        Main.saveFile = Path.Combine(dir, "setup.ssf")
        Main.SaveToolStripMenuItem.PerformClick()
        Main.NewToolStripMenuItem.PerformClick()
        LoadSetup(Path.Combine(dir, "setup.ssf"))
    End Sub

    ' Runs the action and answers the file dialog it opens, the one modal window, as a user would:
    ' types the file name, if one is given, and presses the button.
    Sub AnswerFileDialog(ByVal action As Action, ByVal button As String, Optional ByVal fileName As String = Nothing)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each dialog As Form In Application.OpenForms
                                        If Not dialog.Modal Then Continue For
                                        answer.Stop()
                                        Dim controls = Descendants(dialog)
                                        If fileName IsNot Nothing Then controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                        controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                                        Exit For
                                    Next
                                End Sub
        answer.Start()
        action()
        answer.Stop()
    End Sub

    Function Descendants(ByVal parent As Control) As Control()
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c))).ToArray()
    End Function

End Module
