''' <summary>
''' Exercises the main form's split workflow on a 2500-byte source: Analyize lists the chunks in the
''' grid, Export Selected writes the checked ones, and the File menu saves, clears and reloads the
''' setup. All tests share the default main form. Runs are watched, and aborted, through the status
''' label's TextChanged event.
''' </summary>
<Collection("forms")>
Public Class SplitTests

    <Fact>
    Sub AnalyizeListsTheChunks()
        Dim dir = TempDir()
        Analyize(dir)
        ' With 1 KB chunks, 2500 bytes make three chunks at offsets 0, 1024 and 2048, the last one
        ' 2500 − 2048 = 452 bytes; numbers show thousands separators, and file names add a
        ' three-digit index to DEST.
        Assert.Equal(3, Main.grid.Items.Count)
        For i = 0 To 2
            Assert.Equal(i.ToString(), Cell(i, 1))
            Assert.Equal(Path.Combine(dir, "DEST.00" & i), Cell(i, 2))
        Next
        Assert.Equal({"0", "1,024", "2,048"}, {Cell(0, 3), Cell(1, 3), Cell(2, 3)})
        Assert.Equal({"1,024", "1,024", "452"}, {Cell(0, 5), Cell(1, 5), Cell(2, 5)})
    End Sub

    <Fact>
    Sub AChunkSizeOf0IsRefused()
        ' Were it taken, the chunk list would grow without end; emptying it makes that loop fail.
        Dim watchdog As New Timer With {.Interval = 2000}
        AddHandler watchdog.Tick, Sub() splitter.chunkMan.reset()
        watchdog.Start()
        Try
            Analyize(TempDir(), "0")
        Finally
            ' Stopping the timer here keeps it from emptying the chunk list during a later test.
            watchdog.Stop()
        End Try
        Assert.Equal(0, Main.grid.Items.Count)
        Assert.Equal("The chunk size must be more than 0 bytes.", Main.status.Text)
    End Sub

    <Fact>
    Sub ExportSelectedWritesOnlyTheCheckedChunks()
        Dim dir = TempDir()
        Dim data = Analyize(dir)
        ' With row 1 unchecked, DEST.001 must not be written, while chunks 0 and 2 get exactly
        ' their 1024 and 452 source bytes.
        Main.grid.Items(1).Checked = False
        Main.btnSplit.PerformClick()
        Assert.Equal(Slice(data, 0, 1024), File.ReadAllBytes(Path.Combine(dir, "DEST.000")))
        Assert.False(File.Exists(Path.Combine(dir, "DEST.001")))
        Assert.Equal(Slice(data, 2048, 452), File.ReadAllBytes(Path.Combine(dir, "DEST.002")))
        Assert.Equal("Done", Main.status.Text)
        ' During an export the button acts as Abort, so its caption must read Export Selected
        ' again once the run ends.
        Assert.Equal("Export Selected", Main.btnSplit.Text)
    End Sub

    <Fact>
    Sub AbortStopsTheExportReleasesTheChunkFileAndDoesNotShutDown()
        Dim dir = TempDir()
        Analyize(dir)
        ' Presses Abort as chunk 1 starts.
        Dim abort As EventHandler = Sub()
                                        ' Clicking the export button again while chunk 1 is being
                                        ' written is how this test aborts.
                                        If Main.status.Text.StartsWith("Writing chunk 1") Then Main.btnSplit.PerformClick()
                                    End Sub
        AddHandler Main.status.TextChanged, abort
        ' Shutdown is armed because an aborted export must not shut down; the Finally unchecks it
        ' so later tests start without it.
        Main.ShutdownWhenDoneSplittingToolStripMenuItem.Checked = True
        Try
            Main.btnSplit.PerformClick()
        Finally
            RemoveHandler Main.status.TextChanged, abort
            Main.ShutdownWhenDoneSplittingToolStripMenuItem.Checked = False
        End Try
        Assert.Equal("Aborted", Main.status.Text)
        Assert.Equal("Export Selected", Main.btnSplit.Text)
        Assert.False(File.Exists(Path.Combine(dir, "DEST.002")))
        ' Opening DEST.001 with FileShare.None throws if any handle to it is still open, so this
        ' line checks that the aborted chunk's file was closed.
        File.Open(Path.Combine(dir, "DEST.001"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Sub ChunksAreChosenInTheGridAndByAllOrNone()
        Analyize(TempDir())
        Main.grid.Items(1).Checked = False
        ' Redrawing must keep row 1 unchecked, so a check made in the grid has to be kept outside
        ' the grid's own items.
        splitter.chunkMan.drawGrid()
        Assert.False(Main.grid.Items(1).Checked)
        Assert.True(Main.grid.Items(0).Checked)
        Main.btnSelect.PerformClick()
        Assert.All(Main.grid.Items.Cast(Of ListViewItem)(), Sub(item) Assert.False(item.Checked))
        Main.btnSelect.PerformClick()
        Assert.All(Main.grid.Items.Cast(Of ListViewItem)(), Sub(item) Assert.True(item.Checked))
    End Sub

    <Fact>
    Sub ReApplyFromTheMenuOrTheButtonRenamesTheSelectedChunks()
        Dim dir = TempDir()
        Analyize(dir)
        Main.grid.Items(1).Checked = False
        Main.txtDest.Text = Path.Combine(dir, "NEW")
        ' Only checked rows take the new prefix; unchecked row 1 keeps DEST.001 here and again
        ' when the button is used.
        Main.ReApplyDestinationToSelectedItemsToolStripMenuItem.PerformClick()
        Assert.Equal({Path.Combine(dir, "NEW.000"), Path.Combine(dir, "DEST.001"), Path.Combine(dir, "NEW.002")}, {Cell(0, 2), Cell(1, 2), Cell(2, 2)})
        Main.txtDest.Text = Path.Combine(dir, "BUTTON")
        Main.btnReApply.PerformClick()
        Assert.Equal({Path.Combine(dir, "BUTTON.000"), Path.Combine(dir, "DEST.001")}, {Cell(0, 2), Cell(1, 2)})
    End Sub

    <Fact>
    Sub NewEmptiesTheFieldsAndTheGrid()
        Analyize(TempDir())
        Main.NewToolStripMenuItem.PerformClick()
        Assert.Equal("", Main.txtSource.Text)
        Assert.Equal("", Main.txtDest.Text)
        Assert.Equal(0, Main.grid.Items.Count)
    End Sub

    <Fact>
    Sub SaveThenLoadRestoresTheSetup()
        Dim dir = TempDir()
        Analyize(dir)
        Main.grid.Items(1).Checked = False
        Main.btnSplit.PerformClick()
        ' Rows are captured after the export, so the saved setup must also carry each chunk's
        ' status and check.
        Dim before = Rows()
        SaveNewAndLoad(dir)
        Assert.Equal(Path.Combine(dir, "source.bin"), Main.txtSource.Text)
        Assert.Equal(Path.Combine(dir, "DEST"), Main.txtDest.Text)
        Assert.Equal("1 KB", Main.cmbChunkSize.Text)
        Assert.Equal("1 KB", Main.cmbBufferSize.Text)
        Assert.Equal(before, Rows())
        Assert.Equal({"Done", "Pending", "Done"}, {Cell(0, 6), Cell(1, 6), Cell(2, 6)})
    End Sub

    <Fact>
    Sub ExportOverALongerChunkFileLeavesItExactlyTheChunk()
        Dim dir = TempDir()
        Dim data = Analyize(dir, "2 KB")
        ' The 2 KB run leaves DEST.000 2048 bytes long; the 1 KB run then writes only 1024 bytes
        ' there, and the file must be cut to that length.
        Main.btnSplit.PerformClick()
        Analyize(dir)
        Main.btnSplit.PerformClick()
        Assert.Equal(Slice(data, 0, 1024), File.ReadAllBytes(Path.Combine(dir, "DEST.000")))
    End Sub

    <Fact>
    Sub ExportAfterLoadReadsTheLoadedSource()
        Dim dir = TempDir()
        Dim data = Analyize(dir)
        SaveNewAndLoad(dir)
        ' After New and Load, the export must read the source path restored from setup.ssf; chunks
        ' 1 and 2 are compared with that source's bytes.
        Main.btnSplit.PerformClick()
        Assert.Equal(Slice(data, 1024, 1024), File.ReadAllBytes(Path.Combine(dir, "DEST.001")))
        Assert.Equal(Slice(data, 2048, 452), File.ReadAllBytes(Path.Combine(dir, "DEST.002")))
    End Sub

    <Fact>
    Sub TheProgressBarShowsTheShareOfTheRangeDone()
        ' 2000 is halfway from 1000 to 3000: (2000 − 1000) / (3000 − 1000) = 0.5, shown as 50.
        Main.setProgress(1000, 3000, 2000)
        Assert.Equal(50, Main.progress.Value)
    End Sub

    <Fact>
    Sub ShutdownWhenDoneSplittingCallsTheShutdownCommand()
        Dim log = Path.Combine(TempDir(), "shutdown.log")
        ' Points SHUTDOWN_LOG at a new file in a fresh folder; the test passes only once that file
        ' appears, within about ten seconds of polling, and holds the command.
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", log)
        Analyize(TempDir())
        Main.ShutdownWhenDoneSplittingToolStripMenuItem.Checked = True
        Try
            Main.btnSplit.PerformClick()
        Finally
            Main.ShutdownWhenDoneSplittingToolStripMenuItem.Checked = False
        End Try
        For i = 1 To 100
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("ShutDown /s", File.ReadAllText(log))
    End Sub

    <Fact>
    Sub SaveAsAsksForTheFileAndSavesToIt()
        Dim dir = TempDir()
        Analyize(dir)
        Main.saveFile = Path.Combine(dir, "old.ssf")
        Main.SaveToolStripMenuItem.PerformClick()
        AnswerFileDialog(Sub() Main.SaveAsToolStripMenuItem.PerformClick(), "Save", Path.Combine(dir, "new.ssf"))
        Assert.Equal(Path.Combine(dir, "new.ssf"), Main.saveFile)
        Assert.Equal(File.ReadAllLines(Path.Combine(dir, "old.ssf")), File.ReadAllLines(Path.Combine(dir, "new.ssf")))
    End Sub

    <Fact>
    Sub CancellingLoadOrSaveAsKeepsTheSetupAndItsFile()
        Dim dir = TempDir()
        Analyize(dir)
        Main.saveFile = Path.Combine(dir, "setup.ssf")
        Main.SaveToolStripMenuItem.PerformClick()
        Dim saved = File.ReadAllText(Main.saveFile)
        ' The destination is changed after saving so that a cancel which still acted would show: a
        ' Load would restore DEST, and a save would write OTHER into setup.ssf.
        Main.txtDest.Text = Path.Combine(dir, "OTHER")
        AnswerFileDialog(Sub() Main.LoadToolStripMenuItem.PerformClick(), "Cancel")
        Assert.Equal(Path.Combine(dir, "OTHER"), Main.txtDest.Text)
        AnswerFileDialog(Sub() Main.SaveAsToolStripMenuItem.PerformClick(), "Cancel")
        Assert.Equal(saved, File.ReadAllText(Path.Combine(dir, "setup.ssf")))
    End Sub

End Class
