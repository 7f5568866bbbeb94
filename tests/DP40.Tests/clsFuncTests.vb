Imports DP40

Public Class clsFuncTests
    <Fact>
    Public Sub CheckSumIsTheTwosComplementThatTestCheckSumAccepts()
        ' 01 + 02 = 03, and 100 − 03 = FD in one byte. TestCheckSum adds the trailing byte back
        ' in, 03 + FD = 100, whose low byte is 00. With FC the sum is FF, so the check fails. The
        ' odd-length "102" gives the same FD.
        Assert.Equal("FD", clsFunc.CheckSum("0102"))
        Assert.True(clsFunc.TestCheckSum("0102FD"))
        Assert.False(clsFunc.TestCheckSum("0102FC"))
        Assert.Equal("FD", clsFunc.CheckSum("102"))
        Assert.True(clsFunc.TestCheckSum("102FD"))
        Assert.Equal("00", clsFunc.CheckSum("0000"))
        Assert.True(clsFunc.TestCheckSum("000000"))
    End Sub

    <Fact>
    Public Sub SngToHexAndHexToSngAreInverse()
        ' 1.0 as an IEEE single is 3F800000. Ten digits make five bytes, one more than a single
        ' holds, and this is rejected with FormatException.
        Assert.Equal("3F800000", clsFunc.SngToHex(1.0F))
        Assert.Equal(1.0F, clsFunc.HexToSng("3F800000"))
        Assert.Throws(Of FormatException)(Function() clsFunc.HexToSng("3F80000000"))
    End Sub

    <Fact>
    Public Sub HexSubStrStopsAtTheFirstZeroByte()
        ' Four bytes are asked for, but the 00 after 41 42 ends the text, so the 43 beyond it is
        ' dropped.
        Assert.Equal("AB", clsFunc.HexSubStr("4142004300", 0, 4))
    End Sub

    <Fact>
    Public Sub StrToHexCutsAndPads()
        Assert.Equal("41424344", clsFunc.StrToHex("ABCDE", 4))
        Assert.Equal("41420000", clsFunc.StrToHex("AB", 4))
    End Sub

    <Fact>
    Public Sub HexSubNumbersCountBytes()
        ' Offsets and lengths count bytes, each two hex digits: offset 1 with length 2 reads
        ' "1122".
        Assert.Equal(&H1122, clsFunc.HexSubInt("0011223344", 1, 2))
        Assert.Equal(CShort(&H33), clsFunc.HexSubShort("0011223344", 3, 1))
        Assert.Equal(&H11223344UL, clsFunc.HexSubUlng("0011223344", 1, 4))
    End Sub
End Class
