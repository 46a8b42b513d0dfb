''' <summary>
''' Checks two parsing rules: how a size text becomes a byte count, and how a chunk record in a
''' saved setup is read.
''' </summary>
<Collection("forms")>
Public Class RuleTests

    <Fact>
    Sub ConvertToBytesReadsTheUnitInAnyCase()
        Assert.Equal(100D, splitter.chunkMan.convertToBytes("100"))
        Assert.Equal(2048D, splitter.chunkMan.convertToBytes("2 kB"))
        ' Units are powers of 1024: 1.5 × 1,048,576 = 1,572,864, and the surrounding spaces are
        ' ignored; text that is not a number gives 0.
        Assert.Equal(1572864D, splitter.chunkMan.convertToBytes(" 1.5 MB "))
        Assert.Equal(3221225472D, splitter.chunkMan.convertToBytes("3gb"))
        Assert.Equal(1099511627776D, splitter.chunkMan.convertToBytes("1 Tb"))
        Assert.Equal(0D, splitter.chunkMan.convertToBytes("many KB"))
    End Sub

    <Fact>
    Sub AChunkRecordSkipsLinesWithoutAColonAndReadsSelectedFalse()
        Dim dir = TempDir()
        File.WriteAllLines(Path.Combine(dir, "setup.ssf"), {
            """source:" & Path.Combine(dir, "source.bin") & """", """<chunks>""", """<start chunk>""",
            """num:0""", """no colon here""", """offset:100""", """size:50""", """filename:" & Path.Combine(dir, "part") & """",
            """status:0""", """selected:false""", """</end chunk>""", """</chunks>"""})
        LoadSetup(Path.Combine(dir, "setup.ssf"))
        ' End is offset plus size minus one, 100 + 50 − 1 = 149, and status 0 shows as Pending.
        Assert.Equal({"", "0", Path.Combine(dir, "part.000"), "100", "149", "50", "Pending", "False"}, Rows()(0).Split("|"c))
    End Sub

End Class
