''' <summary>
''' Checks the eeprom image object. Indexing it by block number n reads and writes the 64 bytes at
''' offset n times 64, and both directions copy rather than share arrays. The factory image resource
''' is then loaded, and each page's blocks are passed through its SET_ methods; every GET_ must
''' return the same bytes.
''' </summary>
Public Class EepromTests

    <Fact>
    Public Sub BlockLandsAtNTimes64AsACopy()
        Dim eep As New SMSBxx2.eeprom
        Dim block(63) As Byte
        block(0) = 7
        block(63) = 9
        ' Block 2 starts at 2 times 64 = 128, so block(0) should land at byte 128 and block(63) at
        ' byte 191.
        eep(2) = block
        ' Changing the source after the assignment must not reach byte 128, which stays 7, so the
        ' setter stores a copy.
        block(0) = 1
        ' Writing into the block the getter returned leaves byte 129 at 0, so the getter also
        ' hands out a copy.
        eep(2)(1) = 5
        Assert.Equal(CByte(7), eep.bytes(128))
        Assert.Equal(CByte(0), eep.bytes(129))
        Assert.Equal(CByte(9), eep.bytes(191))
        ' Every byte outside 128 to 191 stays zero, so a new image starts empty and one block
        ' write touches nothing else.
        Assert.Equal(0, eep.bytes.Take(128).Concat(eep.bytes.Skip(192)).Count(Function(b) b <> 0))
    End Sub

    ''' <summary>
    ''' Each page takes its blocks of the factory image, as ReadFrombutler hands them, and gives
    ''' the same bytes back.
    ''' </summary>
    <Fact>
    Public Sub FactoryImageLoadsIntoEveryPage()
        Dim eep As New SMSBxx2.eeprom
        eep.bytes = SMSBxx2.My.Resources.FactoryFile
        ' 32768 bytes are 512 blocks of 64.
        Assert.Equal(32768, eep.bytes.Length)

        Dim users As New PanelUsers
        ' The password block is turned into text first, and the factory value reads back as
        ' "0000".
        users.SET_PASSWORD(ByteConversion.BytesToAscii(eep(4)))
        users.SET_USER1(eep(13))
        Assert.Equal("0000", users.GET_PASSWORD)
        Assert.Equal(eep(13), users.GET_USER1)

        Dim digital As New PanelDigitalInputs
        digital.SET_SETTINGS(eep(1))
        digital.SET_SETTINGS2(eep(3))
        digital.SMS_CLOSED(0) = eep(22)
        digital.SMS_OPEN(7) = eep(37)
        Assert.Equal(eep(1), digital.GET_SETTINGS)
        Assert.Equal(eep(3), digital.GET_SETTINGS2)
        Assert.Equal(eep(22), digital.SMS_CLOSED(0))
        Assert.Equal(eep(37), digital.SMS_OPEN(7))

        Dim analog As New PanelAnalogInputs
        analog.SET_SETTINGS(eep(2))
        analog.SET_INPUT2_SMS_LOW(eep(42))
        Assert.Equal(eep(2), analog.GET_SETTINGS)
        Assert.Equal(eep(42), analog.GET_INPUT2_SMS_LOW)

        Dim outputs As New PanelOutputs
        outputs.SET_OUTPUT4_CLOSE(eep(50))
        outputs.SET_OUTPUTS_CMD_ON(eep(52))
        Assert.Equal(eep(50), outputs.GET_OUTPUT4_CLOSE)
        Assert.Equal(eep(52), outputs.GET_OUTPUTS_CMD_ON)

        Dim powerfail As New PanelPowerfail
        powerfail.SET_SETTINGS(eep(53))
        powerfail.SET_POWER_FAIL_SMS(eep(54))
        powerfail.SET_POWER_UP_SMS(eep(55))
        Assert.Equal(eep(53), powerfail.GET_SETTINGS)
        Assert.Equal(eep(54), powerfail.GET_POWER_FAIL_SMS)
        Assert.Equal(eep(55), powerfail.GET_POWER_UP_SMS)

        Dim sim As New PanelSimOptions
        sim.SET_SIM_OPTION(eep(57))
        sim.GetSender = ByteConversion.BytesToAscii(eep(59))
        Assert.Equal(eep(57), sim.GET_SIM_OPTIONS)
        ' The sender round trip holds only if the factory block equals what AsciiToBytes makes of
        ' that text at 64 bytes.
        Assert.Equal(eep(59), ByteConversion.AsciiToBytes(sim.GetSender, 64))

        Dim periodic As New PanelPeriodic
        periodic.SET_SETTINGS(eep(58))
        Assert.Equal(eep(58), periodic.GET_SETTINGS)

        Dim ring As New PanelRing
        ring.SET_SETTINGS(eep(60))
        ' Users are cleared, then blocks 61 to 360 are added in turn, then the list is filled;
        ' Range(61, 300) below names the same 300 blocks.
        ring.CLEAR_USERS()
        For i = 61 To 360
            ring.SET_USER(eep(i))
        Next
        ring.POPOLATE_USERS()
        Assert.Equal(eep(60), ring.GET_SETTINGS)
        Assert.Equal(Enumerable.Range(61, 300).Select(Function(i) eep(i)), ring.GET_USERS)
    End Sub

End Class
