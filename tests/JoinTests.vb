<Collection("forms")>
Public Class JoinTests

    ReadOnly Property Joiner As splitter.frmJoiner
        Get
            Main.JoinFilesToolStripMenuItem1.PerformClick()
            Return splitter.My.MyProject.Forms.frmJoiner
        End Get
    End Property

    <Fact>
    Sub JoinFilesJoinsInOrderOverALongerFileOrAfterItsEnd()
        Dim dir = TempDir()
        Main.cmbBufferSize.Text = "1 KB"
        Dim first = MakeFile(Path.Combine(dir, "a"), 1500)
        Dim second = MakeFile(Path.Combine(dir, "b"), 700)
        Dim old = MakeFile(Path.Combine(dir, "joined"), 5000)
        Joiner.lstJoin.Items.Clear()
        Joiner.lstJoin.Items.AddRange({Path.Combine(dir, "a"), Path.Combine(dir, "b")})
        Joiner.txtDest.Text = Path.Combine(dir, "joined")
        Joiner.btnJoin.PerformClick()
        Dim joined = first.Concat(second).ToArray()
        Assert.Equal(joined, File.ReadAllBytes(Path.Combine(dir, "joined")))

        ' The append choice is made in the destination's file dialog, so it is set here directly.
        Dim appendToDest = GetType(splitter.frmJoiner).GetField("appendToDest", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        appendToDest.SetValue(Joiner, True)
        Try
            Joiner.btnJoin.PerformClick()
        Finally
            appendToDest.SetValue(Joiner, False)
        End Try
        Assert.Equal(joined.Concat(joined).ToArray(), File.ReadAllBytes(Path.Combine(dir, "joined")))
        Assert.Equal("Done Joining Files", Main.status.Text)
    End Sub

    <Fact>
    Sub ResetEmptiesTheJoinList()
        Joiner.lstJoin.Items.Add("a file")
        Joiner.btnReset.PerformClick()
        Assert.Equal(0, Joiner.lstJoin.Items.Count)
    End Sub

End Class
