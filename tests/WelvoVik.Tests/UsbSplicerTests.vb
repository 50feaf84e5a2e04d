Imports WelvoVik

''' <summary>
''' The frames of MUsbSplicer and the identity read of MSplicerFunc, against scripted replies.
''' </summary>
<Collection("Forms")>
Public Class UsbSplicerTests

    ''' <summary>
    ''' Use swaps the shared UsbSrv. The Forms collection runs these tests one at a time with the
    ''' form tests, which use the same module state.
    ''' </summary>
    Private Shared Function Use(ByVal usb As ScriptedUsb) As ScriptedUsb
        MUsbSplicer.UsbSrv = usb
        Return usb
    End Function

    <Fact>
    Public Sub CommandIsOneFrameAndItsAcknowledge()
        ' False means success. The third byte is 01 for a command, and the fourth is 03 where the
        ' three key characters follow.
        Dim usb = Use(New ScriptedUsb(ScriptedUsb.Ack))
        Assert.False(MUsbSplicer.UsbSrvSendCommand("K30"))
        Assert.Equal("43-4D-01-03-00-00-00-00-4B-33-30", ScriptedUsb.Text(usb.Written(0)))
    End Sub

    <Fact>
    Public Sub RefusalAndUnknownReplyFail()
        ' A refusal returns True with "Receive NCK", and ACK_NCK_MessageCheck then also reports
        ' True.
        Use(New ScriptedUsb(ScriptedUsb.Nack))
        Assert.True(MUsbSplicer.UsbSrvSendCommand("K30"))
        Assert.Equal("Receive NCK", MUsbSplicer.ErrInfo)
        Assert.True(MUsbSplicer.ACK_NCK_MessageCheck())

        ' A reply that starts with XY is unknown data, and an empty script gives a receive error.
        Use(New ScriptedUsb(New Byte() {AscW("X"), AscW("Y"), 0, 1, 0, 0, 0, 0}))
        Assert.True(MUsbSplicer.UsbSrvSendCommand("K30"))
        Assert.Equal("Receive Unknown Data", MUsbSplicer.ErrInfo)

        Use(New ScriptedUsb())
        Assert.True(MUsbSplicer.UsbSrvSendCommand("K30"))
        Assert.Equal("ACK/NCK Receive Error", MUsbSplicer.ErrInfo)
    End Sub

    <Fact>
    Public Sub DataRequestAsksThenFetches()
        ' A request is a frame with type 03 and the key, then a fetch frame with type 04 and 00
        ' where no key follows. The three scripted bytes fill buf.
        Dim usb = Use(New ScriptedUsb(ScriptedUsb.Ack, New Byte() {5, 6, 7}))
        Dim buf(2) As Byte
        Assert.False(MUsbSplicer.UsbSrvSendAndReceive("K05", buf, 3))
        Assert.Equal("43-4D-03-03-00-00-00-00-4B-30-35", ScriptedUsb.Text(usb.Written(0)))
        Assert.Equal("43-4D-04-00-00-00-00-00", ScriptedUsb.Text(usb.Written(1)))
        Assert.Equal(New Byte() {5, 6, 7}, buf)

        ' When the request is refused, the fetch frame is never written.
        usb = Use(New ScriptedUsb(ScriptedUsb.Nack))
        Assert.True(MUsbSplicer.UsbSrvSendAndReceive("K05", buf, 3))
        Assert.Equal(1, usb.Written.Count)
    End Sub

    <Fact>
    Public Sub DataSendIsFrameThenDataEachAcknowledged()
        ' A send is a frame with type 02, then only the first 3 of the 4 bytes. Each write needs
        ' its own acknowledgement, so a refusal of the data fails.
        Dim usb = Use(New ScriptedUsb(ScriptedUsb.Ack, ScriptedUsb.Ack))
        Assert.False(MUsbSplicer.UsbSrvSendData("K03", New Byte() {9, 8, 7, 6}, 3))
        Assert.Equal("43-4D-02-03-00-00-00-00-4B-30-33", ScriptedUsb.Text(usb.Written(0)))
        Assert.Equal("09-08-07", ScriptedUsb.Text(usb.Written(1)))

        Use(New ScriptedUsb(ScriptedUsb.Ack, ScriptedUsb.Nack))
        Assert.True(MUsbSplicer.UsbSrvSendData("K03", New Byte() {9, 8, 7, 6}, 3))
        Assert.Equal("Receive NCK", MUsbSplicer.ErrInfo)
    End Sub

    <Fact>
    Public Sub FlashWriteSendsOneSectorOfItsOwnSize()
        ' The two 8-byte zero replies let the write finish with 0. The header carries 3F for
        ' sector 63, and the marker at UpgWrtData(4128768) must open the 8192-byte block.
        Dim usb = Use(New ScriptedUsb(New Byte(7) {}, New Byte(7) {}))
        MUpgradeSplicer.UpgWrtData(4128768) = &H5A
        Assert.Equal(0, MUpgradeSplicer.Func_Req_FlashWrite(63))
        Assert.Equal("00-20-00-3F-00-00-00-00", ScriptedUsb.Text(usb.Written(0)))
        Assert.Equal(8192, usb.Written(1).Length)
        Assert.Equal(&H5A, usb.Written(1)(0))
    End Sub

    <Fact>
    Public Sub SpliceModelFromTheIdentityOrTheOlderLayout()
        ' Byte 1 holds the model minus 1, so 1 gives model 2, and byte 3 gives locale 4. Errors is
        ' 2 because two error slots are nonzero, whatever their values.
        Dim identity(37) As Byte
        identity(1) = 1 : identity(3) = 4
        Text.Encoding.ASCII.GetBytes("01.10", 0, 5, identity, 4)
        Text.Encoding.ASCII.GetBytes("SN77", 0, 4, identity, 20)
        identity(31) = 3 : identity(36) = 1
        Use(New ScriptedUsb(ScriptedUsb.Ack, identity))
        Dim model, locale, errors As Integer
        Dim version As String = "", serial As String = ""
        MSplicerFunc.GetSpliceModel(model, locale, version, serial, errors)
        Assert.Equal({2, 4, 2}, {model, locale, errors})
        Assert.Equal({"01.10", "SN77"}, {version, serial})

        ' After a refused first request, the older 914-byte layout is read: byte 17 holds 2,
        ' giving model 3, the version is at offset 0, and locale and errors are 0.
        Dim older(913) As Byte
        older(17) = 2
        Text.Encoding.ASCII.GetBytes("00.99", 0, 5, older, 0)
        Text.Encoding.ASCII.GetBytes("SN1", 0, 3, older, 20)
        Use(New ScriptedUsb(ScriptedUsb.Nack, ScriptedUsb.Ack, older))
        MSplicerFunc.GetSpliceModel(model, locale, version, serial, errors)
        Assert.Equal({3, 0, 0}, {model, locale, errors})
        Assert.Equal({"00.99", "SN1"}, {version, serial})

        ' When both requests are refused, model comes back as -99.
        Use(New ScriptedUsb(ScriptedUsb.Nack, ScriptedUsb.Nack))
        MSplicerFunc.GetSpliceModel(model, locale, version, serial, errors)
        Assert.Equal(-99, model)
    End Sub

End Class
