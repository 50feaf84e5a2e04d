''' <summary>
''' Settings buffers of the splicer stand-in, made here: code tables (splice 4 records of 256
''' bytes, heater 3 of 128), three splice modes, two heater modes and the other settings.
''' </summary>
Public Module SettingsData

    ''' <summary>
    ''' High byte first, for example 300 as 01 2C.
    ''' </summary>
    Private Sub PutShort(ByVal buf() As Byte, ByVal pos As Integer, ByVal value As Integer)
        buf(pos) = CByte((value >> 8) And &HFF)
        buf(pos + 1) = CByte(value And &HFF)
    End Sub

    ''' <summary>A 16-byte name as the splicer keeps it: padded with spaces, ended by 0.</summary>
    Private Sub PutText(ByVal buf() As Byte, ByVal pos As Integer, ByVal text As String)
        ' 15 padded characters fit, and the 16th byte stays 0 from the fresh buffer; a longer name
        ' would run past the 16 bytes.
        Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(text.PadRight(15))
        Array.Copy(bytes, 0, buf, pos, bytes.Length)
    End Sub

    Public Sub Load(ByVal splicer As Splicer)
        Dim count(1) As Byte
        Dim codes(4 * 256 - 1) As Byte
        ' Records sit at 256·index and record 0 stays empty; codes 5 and 7 are the ones
        ' MemoryTests writes into results.
        For Each rec In {Tuple.Create(1, 1, "AUTO"), Tuple.Create(2, 5, "SM"), Tuple.Create(3, 7, "NZ")}
            PutShort(codes, rec.Item1 * 256, rec.Item2)
            PutShort(codes, rec.Item1 * 256 + 2, 1)
            PutText(codes, rec.Item1 * 256 + 4, rec.Item3)
        Next
        ' The count 4 includes the empty record 0.
        PutShort(count, 0, 4)
        splicer.Put("K09", count)
        splicer.Put("K07", codes)

        Dim sleeves(3 * 128 - 1) As Byte
        ' Sleeve codes 3 and 4 sit in records 1 and 2; record 0 is empty, so the count is 3.
        PutShort(sleeves, 128, 3) : PutText(sleeves, 130, "60mm")
        PutShort(sleeves, 256, 4) : PutText(sleeves, 258, "40mm")
        PutShort(count, 0, 3)
        splicer.Put("K10", count)
        splicer.Put("K08", sleeves)

        ' Room for 30 modes of 256 bytes, of which only the first two are filled.
        Dim modes(30 * 256 - 1) As Byte
        PutShort(modes, 0, 5) : PutShort(modes, 2, 1) : PutText(modes, 4, "SM Standard") : PutShort(modes, 22, 100) : modes(24) = 1
        PutShort(modes, 256, 7) : PutShort(modes, 258, 1) : PutText(modes, 260, "NZ Fast") : PutShort(modes, 276, 1) : PutShort(modes, 278, 120)
        splicer.Put("K03", modes)

        ' Heater modes are 128 bytes each and use sleeve codes 3 and 4.
        Dim heaters(10 * 128 - 1) As Byte
        PutShort(heaters, 0, 3) : PutText(heaters, 2, "Sleeve 60") : PutShort(heaters, 18, 45)
        PutShort(heaters, 128, 4) : PutText(heaters, 130, "Sleeve 40") : PutShort(heaters, 146, 30)
        splicer.Put("K04", heaters)

        Dim others(15) As Byte
        ' The date starts at byte 2 of the 16-byte block.
        WelvoVik.MFunction.ConvertDate("2024/04/15 00:00:00", others, 2)
        PutShort(others, 8, 10) : PutShort(others, 10, 5)
        splicer.Put("K05", others)
    End Sub

End Module
