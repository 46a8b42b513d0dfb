''' <summary>
''' Tests the joiner, opened from the main form, which writes the listed files one after another
''' into a destination. Each test fills the list and destination directly and compares the
''' destination's bytes with the inputs joined in list order. The append choice is forced through a
''' private field and set back in a Finally, because every test shares the same default joiner form.
''' </summary>
<Collection("forms")>
Public Class JoinTests

    ' Stuff > Join Files.
    Function OpenJoiner() As splitter.frmJoiner
        Main.JoinFilesToolStripMenuItem1.PerformClick()
        Return splitter.My.MyProject.Forms.frmJoiner
    End Function

    ' Makes the files a (1500 bytes) and b (700 bytes), lists them in the joiner with the
    ' destination "joined" and a 1 KB buffer, and gives back what their join must hold.
    Function JoinerForAAndB(ByVal dir As String, ByRef joined As Byte()) As splitter.frmJoiner
        Main.cmbBufferSize.Text = "1 KB"
        joined = MakeFile(Path.Combine(dir, "a"), 1500).Concat(MakeFile(Path.Combine(dir, "b"), 700)).ToArray()
        Dim joiner = OpenJoiner()
        ' Clearing first keeps entries left on the shared form by an earlier test out of this
        ' join.
        joiner.lstJoin.Items.Clear()
        joiner.lstJoin.Items.AddRange({Path.Combine(dir, "a"), Path.Combine(dir, "b")})
        joiner.txtDest.Text = Path.Combine(dir, "joined")
        Return joiner
    End Function

    <Fact>
    Sub JoinFilesJoinsInOrderOverALongerFileOrAfterItsEnd()
        Dim dir = TempDir()
        ' A 5000-byte destination, longer than the 2200-byte join, checks that the first join
        ' leaves exactly the joined bytes and none of the old tail.
        MakeFile(Path.Combine(dir, "joined"), 5000)
        Dim joined As Byte() = Nothing
        Dim joiner = JoinerForAAndB(dir, joined)
        joiner.btnJoin.PerformClick()
        Assert.Equal(joined, File.ReadAllBytes(Path.Combine(dir, "joined")))

        ' With append on, the second join adds the same 2200 bytes after the first, so the file
        ' must hold joined twice, 4400 bytes.
        SetAppend(joiner, True)
        Try
            joiner.btnJoin.PerformClick()
        Finally
            SetAppend(joiner, False)
        End Try
        Assert.Equal(joined.Concat(joined).ToArray(), File.ReadAllBytes(Path.Combine(dir, "joined")))
        Assert.Equal("Done Joining Files", Main.status.Text)
    End Sub

    ' The append choice is made in a message box after the destination's file dialog, so it is
    ' set here directly.
    Sub SetAppend(ByVal joiner As splitter.frmJoiner, ByVal value As Boolean)
        GetType(splitter.frmJoiner).GetField("appendToDest", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(joiner, value)
    End Sub

    <Fact>
    Sub ANewDestinationPickedAfterChoosingAppendIsWrittenFromItsStart()
        Dim dir = TempDir()
        Main.cmbBufferSize.Text = "1 KB"
        Dim data = MakeFile(Path.Combine(dir, "a"), 1500)
        Dim joiner = OpenJoiner()
        joiner.lstJoin.Items.Clear()
        joiner.lstJoin.Items.Add(Path.Combine(dir, "a"))
        ' Append is set before the browse, so the test checks that picking a destination in the
        ' dialog overrides that choice; the new file must hold only a's 1500 bytes.
        SetAppend(joiner, True)
        Try
            AnswerFileDialog(Sub() joiner.btnBrowseDest.PerformClick(), "Save", Path.Combine(dir, "new"))
            joiner.btnJoin.PerformClick()
        Finally
            SetAppend(joiner, False)
        End Try
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(dir, "new")))
    End Sub

    <Fact>
    Sub JoinAndResetWaitForARunningJoin()
        Dim dir = TempDir()
        Dim joined As Byte() = Nothing
        Dim joiner = JoinerForAAndB(dir, joined)
        ' Clicks Join and Reset while the first file is merged.
        Dim clickAgain As EventHandler = Sub()
                                             ' The handler fires on every status change; it clicks
                                             ' again only while a's merge is reported, so the
                                             ' extra clicks land inside the running join.
                                             If Main.status.Text = "Merging " & Path.Combine(dir, "a") Then
                                                 joiner.btnJoin.PerformClick()
                                                 joiner.btnReset.PerformClick()
                                             End If
                                         End Sub
        AddHandler Main.status.TextChanged, clickAgain
        Try
            joiner.btnJoin.PerformClick()
        Finally
            RemoveHandler Main.status.TextChanged, clickAgain
        End Try
        ' The destination must hold the join just once, and the list must still have both files
        ' after the clicks made during the merge.
        Assert.Equal(joined, File.ReadAllBytes(Path.Combine(dir, "joined")))
        Assert.Equal(2, joiner.lstJoin.Items.Count)
    End Sub

    <Fact>
    Sub ResetEmptiesTheJoinList()
        Dim joiner = OpenJoiner()
        joiner.lstJoin.Items.Add("a file")
        joiner.btnReset.PerformClick()
        Assert.Equal(0, joiner.lstJoin.Items.Count)
    End Sub

End Class
