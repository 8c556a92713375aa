''' <summary>
''' The rules of Func that the module protocol rests on.
''' </summary>
Public Class FuncTests
    <Fact>
    Public Sub ChecksumIsMadeAndChecked()
        ' The expected values match the two's complement of the byte sum: 01 + 02 = 03, and 100 -
        ' 03 = FD in hex, while a sum of 00 gives 00.
        Assert.Equal("FD", Func.CheckSum("0102"))
        Assert.Equal("00", Func.CheckSum("00"))
        ' An odd-length string gives the same checksum as its zero-padded form "0102".
        Assert.Equal("FD", Func.CheckSum("102"))
        Dim frame As String = "00340008" & "0101000000000000"
        ' The frame bytes sum to 3E, so its checksum is C2; appending "00" instead must fail.
        Assert.True(Func.TestCheckSum(frame & Func.CheckSum(frame)))
        Assert.False(Func.TestCheckSum(frame & "00"))
    End Sub

    <Fact>
    Public Sub NumbersGoToAndFromHexInBothByteOrders()
        Dim little As Func.DATA_ENDIAN = Func.DATA_ENDIAN.__L_ENDIAN
        Dim big As Func.DATA_ENDIAN = Func.DATA_ENDIAN.__B_ENDIAN
        ' Little-endian reverses the byte order; with no order argument, the bytes stay in the
        ' order written.
        Assert.Equal("78563412", Func.UIntToHex(&H12345678UI, little))
        Assert.Equal("12345678", Func.UIntToHex(&H12345678UI, big))
        Assert.Equal("12345678", Func.UIntToHex(&H12345678UI))
        ' The offset and length count bytes, not characters, so offset 1 skips the leading "00".
        Assert.Equal(&H12345678UI, Func.HexSubUInt("0078563412", 1, 4, little))
        Assert.Equal(&H12345678UI, Func.HexSubUInt("0012345678", 1, 4, big))
        Assert.Equal(&H12345678UI, Func.HexSubUInt("12345678", 0, 4))
        Assert.Equal(-1, Func.HexSubInt("FFFFFFFF", 0, 4))
        Assert.Equal(-1S, Func.HexSubShort("FFFF", 0, 2))
        Assert.Equal("FFFFFFFF", Func.IntToHex(-1))
        Assert.Equal(&H21A7US, Func.HexSubUShort(Func.UShortToHex(&H21A7US, little), 0, 2, little))
        Assert.Equal("A721", Func.UShortToHex(&H21A7US, little))
        Assert.Equal(&H21A7US, Func.HexSubUShort("21A7", 0, 2))
        Assert.Equal(3.5F, Func.HexSubSng(Func.SngToHex(3.5F, little), 0, 4, little))
        Assert.Equal(3.5F, Func.HexSubSng(Func.SngToHex(3.5F, big), 0, 4, big))
        Assert.Equal("40600000", Func.SngToHex(3.5F))
        Assert.Equal(3.5F, Func.HexSubSng("40600000", 0, 4))
        Assert.Equal("0A", Func.BytToHex(10))
        Assert.Equal(CByte(10), Func.HexSubByte("000A", 1, 1))
    End Sub

    <Fact>
    Public Sub StringsGoToAndFromHex()
        ' Short strings are padded with zero bytes, and strings longer than the byte length are
        ' cut.
        Assert.Equal("41420000", Func.StrToHex("AB", 4))
        Assert.Equal("41424344", Func.StrToHex("ABCDE", 4))
        ' Reading stops at the first zero byte, so the "43" after it is dropped.
        Assert.Equal("AB", Func.HexSubStr("0041420043", 1, 4))
        Assert.Equal("RC35", Func.HexSubStr(Func.StrToHex("RC35", 16), 0, 16))
    End Sub
End Class
