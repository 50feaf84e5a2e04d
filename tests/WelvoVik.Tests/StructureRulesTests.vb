Imports WelvoVik

''' <summary>
''' The conversion rules of TStructureBase that Receive, Send and the files rest on.
''' </summary>
Public Class StructureRulesTests

    ''' <summary>
    ''' Write clears the shared 16-byte buffer, but Read does not. Each Read therefore decodes
    ''' whatever the previous Write or direct byte assignment left at offset 0.
    ''' </summary>
    Private ReadOnly mBase As New TStructureBase
    Private ReadOnly mBuf(15) As Byte

    ''' <summary>
    ''' ReverseField returns False on success and passes the decoded text back through field.
    ''' </summary>
    Private Function Read(ByVal type As String, ByVal names As String, Optional ByVal min As Integer = 0, Optional ByVal title As String = "", Optional ByVal length As Integer = 2, Optional ByVal syosu As Integer = 0) As String
        Dim field As String = ""
        Assert.False(mBase.ReverseField(type, mBuf, 0, "", length, field, names, min, syosu, title))
        Return field
    End Function

    ''' <summary>
    ''' ConvertField also returns False on success, and writes the encoded value at offset 0 of the
    ''' cleared buffer.
    ''' </summary>
    Private Sub Write(ByVal type As String, ByVal text As String, ByVal names As String, Optional ByVal min As Integer = 0, Optional ByVal max As Integer = 0, Optional ByVal length As Integer = 2, Optional ByVal syosu As Integer = 0)
        Array.Clear(mBuf, 0, mBuf.Length)
        Assert.False(mBase.ConvertField(type, mBuf, 0, length, text, min, max, syosu, names, ""))
    End Sub

    <Fact>
    Public Sub EnumCodesMapToNamesAndUnknownCodesSurvive()
        ' "Clad" is the second name, so it is code 1, stored big-endian as {0, 1}.
        Write("enum", "Clad", "Core,Clad,Manual")
        Assert.Equal({0, 1}, {mBuf(0), mBuf(1)})
        Assert.Equal("Clad", Read("enum", "Core,Clad,Manual"))
        ' Code 12 is past the three names, so it reads "Unknown[12]". Writing that text back
        ' stores 12 again, so codes the names don't cover survive a read and write.
        mBuf(1) = 12
        Assert.Equal("Unknown[12]", Read("enum", "Core,Clad,Manual"))
        Write("enum", "Unknown[12]", "Core,Clad,Manual")
        Assert.Equal(12, mBuf(1))
        ' With the title Language, code 9 is past both names but reads as the first name instead
        ' of Unknown[9].
        mBuf(1) = 9
        Assert.Equal("ENGLISH", Read("enum", "ENGLISH,JAPANESE", title:="Language"))
        ' A negative minimum shifts codes: with Min -3, code -3 is the first name.
        Write("enum", "A", "A,B", min:=-3)
        Assert.Equal("A", Read("enum", "A,B", min:=-3))
        ' -3 as a 16-bit two's complement value is FF FD.
        Assert.Equal({&HFF, &HFD}, {mBuf(0), mBuf(1)})
    End Sub

    <Fact>
    Public Sub DatesPackAndReadBackAndOffIsBefore2008()
        ' The date and time are packed into six bytes. Reading them as datetime gives back the
        ' full text, and reading them as date drops the time.
        MFunction.ConvertDate("2024/04/15 10:15:30", mBuf, 0)
        Assert.Equal("2024/04/15 10:15:30", Read("datetime", "", length:=6))
        Assert.Equal("2024/04/15", Read("date", "", length:=6))
        ' OFF is written as a date that reads back as 2007/01/01, which is before 2008.
        Write("date", "OFF", "", length:=6)
        Assert.Equal("2007/01/01", Read("date", "", length:=6))
        ' A date with month and day 00 packs to six zero bytes.
        Write("datetime", "2000/00/00 00:00:00", "", length:=6)
        Assert.Equal(New Byte(5) {}, mBuf.Take(6).ToArray())
    End Sub

    <Fact>
    Public Sub BitsAreDigitsFirstByteFirst()
        ' Bytes are read first to last, each from its highest bit: 1 gives 00000001 and 128 gives
        ' 10000000. On writing, "101" ends up right-aligned as 5 in the last byte.
        mBuf(0) = 1 : mBuf(1) = 128
        Assert.Equal("0000000110000000", Read("bit", ""))
        Write("bit", "101", "")
        Assert.Equal({0, 5}, {mBuf(0), mBuf(1)})
    End Sub

    <Fact>
    Public Sub NumbersWithNamesUseThemForZeroMinimumAndMaximum()
        ' With names and a range of 5 to 60, OFF stores 0 and HIGH stores the maximum, 60.
        Write("int", "OFF", "OFF,LOW,HIGH", min:=5, max:=60)
        Assert.Equal({0, 0}, {mBuf(0), mBuf(1)})
        Write("int", "HIGH", "OFF,LOW,HIGH", min:=5, max:=60)
        Assert.Equal(60, mBuf(1))

        ' Shorts 0 and 60 are placed at offsets 8 and 10. ByteToStructTable returns False on
        ' success; item 61 then reads 0 as OFF and 60 as the number, and item 60 lists its names.
        Dim st As New TstrUtilityData
        ConverShort(0, st.mBuffer, 8)
        ConverShort(60, st.mBuffer, 10)
        Assert.False(st.ByteToStructTable())
        Assert.Equal({"OFF", "60"}, st.mcCheckItem(61).Value)
        Assert.Equal({"AC", "Battery"}, st.mcCheckItem(60).Value)
    End Sub

    <Fact>
    Public Sub NumbersKeepEveryDigitAndTheirScale()
        ' 16777217 is 0x01000001, so all four bytes are written and no digit is lost.
        Write("long", "16777217", "", length:=4)
        Assert.Equal({1, 0, 0, 1}, mBuf.Take(4).ToArray())
        Assert.Equal("16777217", Read("long", "", length:=4))
        ' With syosu 2, "1.25" is stored as 125 and read back with two decimals.
        Write("int", "1.25", "", syosu:=2)
        Assert.Equal({0, 125}, {mBuf(0), mBuf(1)})
        Assert.Equal("1.25", Read("int", "", syosu:=2))
        ' The names are not scaled: with syosu 1, LOW still stores 5, not 50.
        Write("int", "LOW", "OFF,LOW,HIGH", min:=5, max:=60, syosu:=1)
        Assert.Equal(5, mBuf(1))
    End Sub

    <Fact>
    Public Sub CodeTableFileGivesNumericMinimumAndMaximum()
        ' The entry "5,12,1" must yield Min 1 and Max 12 for model 0 of check item 1. The file is
        ' deleted before the check, so the values have to be held in st already.
        Dim ini As String = IO.Path.GetTempFileName()
        MFunction.PutIniFile("FiberType", "Type2R", "5,12,1", ini)
        MFunction.PutIniFile("FiberType", "Type2NE", "SM,NZ,AUTO", ini)
        MFunction.PutIniFile("FiberType", "Type2NJ", "SM,NZ,AUTO", ini)
        Dim st As New TstrSplicerMode
        st.SaveCheckItem(1)
        st.GetCodeTableFile(2, 1, 1, ini)
        IO.File.Delete(ini)
        Assert.Equal({1, 12}, {st.mcCheckItem(1).Model(0).Min, st.mcCheckItem(1).Model(0).Max})
    End Sub

End Class
