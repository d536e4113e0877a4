''' <summary>
''' Exercises the digital and analog input pages. Every 64-byte block written through a SET_ method
''' must come back unchanged from its GET_. CorrectEntries must replace characters the module cannot
''' store and swap reversed thresholds. Setting Model to 0 must hide inputs 5 to 8 and pull relay
''' numbers above 2 down to 2, and setting Language must change the captions. Controls are reached
''' by name with a recursive Controls.Find.
''' </summary>
Public Class PagesInputsTests

    ''' <summary>
    ''' Builds the 64-byte block the pages produce for a text, so expected and actual blocks compare
    ''' byte for byte.
    ''' </summary>
    Private Shared Function Text64(ByVal text As String) As Byte()
        Return ByteConversion.AsciiToBytes(text, 64)
    End Function

    ''' <summary>
    ''' Collects the Text of every control below parent, depth first, so captions of nested controls
    ''' count too.
    ''' </summary>
    Private Shared Function Captions(ByVal parent As Control) As List(Of String)
        Dim texts As New List(Of String)
        For Each c As Control In parent.Controls
            texts.Add(c.Text)
            texts.AddRange(Captions(c))
        Next
        Return texts
    End Function

    <Fact>
    Public Sub DigitalInputsBlocksComeBackByteForByte()
        ' Model 1 keeps all eight inputs and relay numbers up to 4, which the values below use.
        Dim page As New PanelDigitalInputs With {.Model = 1}
        Dim settings(63) As Byte
        Dim settings2(63) As Byte
        For i As Integer = 0 To 7
            settings(i) = i Mod 2
            settings(8 + i) = (i \ 2) Mod 2
            ' Bytes 16 to 31 hold one 16-bit value per input, high byte first: input 4 (i = 3)
            ' stores 3 * 300 + 7 = 907 as 3 and 139.
            settings(16 + 2 * i) = ByteConversion.HighByte(i * 300 + 7)
            settings(17 + 2 * i) = ByteConversion.LowByte(i * 300 + 7)
            settings2(i) = (i \ 4) Mod 2
            settings2(8 + i) = (i \ 2 + 1) Mod 2
            settings2(16 + i) = i Mod 5
        Next
        page.SET_SETTINGS(settings)
        page.SET_SETTINGS2(settings2)
        For i As Integer = 0 To 7
            page.SMS_CLOSED(i) = Text64("IN" & (i + 1) & " closed")
            page.SMS_OPEN(i) = Text64("IN" & (i + 1) & " open")
        Next

        Assert.Equal(settings, page.GET_SETTINGS())
        Assert.Equal(settings2, page.GET_SETTINGS2())
        For i As Integer = 0 To 7
            Assert.Equal(Text64("IN" & (i + 1) & " closed"), page.SMS_CLOSED(i))
            Assert.Equal(Text64("IN" & (i + 1) & " open"), page.SMS_OPEN(i))
        Next
    End Sub

    <Fact>
    Public Sub AnalogInputsBlocksComeBackByteForByte()
        Dim page As New PanelAnalogInputs With {.Model = 1}
        Dim settings(63) As Byte
        ' AN1: °C, 1 decimal, high 500, low -200, hysteresis 5, SMS high, relay 3.
        Dim an1() As Byte = {&HB0, &H43, 0, 0, 0, 0, 1, &H1, &HF4, &HFF, &H38, 0, 5, 1, 0, 3}
        ' AN2: bar, 2 decimals, high 4660, low -32767, hysteresis 258, SMS low, relay 4.
        Dim an2() As Byte = {&H62, &H61, &H72, 0, 0, 0, 2, &H12, &H34, &H80, &H1, &H1, &H2, 0, 1, 4}
        ' Each analog input fills 16 bytes: unit text in 0 to 5, decimals in 6, then high, low and
        ' hysteresis as signed 16-bit values, high byte first, in 7 to 12. The SMS high and low
        ' flags sit in 13 and 14 and the relay in 15, and AN2 starts at 16. For AN1, &HFF38 reads
        ' as -200.
        an1.CopyTo(settings, 0)
        an2.CopyTo(settings, 16)
        page.SET_SETTINGS(settings)
        page.SET_INPUT1_SMS_HIGH(Text64("AN1 high"))
        page.SET_INPUT1_SMS_LOW(Text64("AN1 low"))
        page.SET_INPUT2_SMS_HIGH(Text64("AN2 high"))
        page.SET_INPUT2_SMS_LOW(Text64("AN2 low"))

        Assert.Equal(settings, page.GET_SETTINGS())
        Assert.Equal(Text64("AN1 high"), page.GET_INPUT1_SMS_HIGH())
        Assert.Equal(Text64("AN1 low"), page.GET_INPUT1_SMS_LOW())
        Assert.Equal(Text64("AN2 high"), page.GET_INPUT2_SMS_HIGH())
        Assert.Equal(Text64("AN2 low"), page.GET_INPUT2_SMS_LOW())
    End Sub

    <Fact>
    Public Sub DigitalTextsKeepOnlyAscii()
        Dim page As New PanelDigitalInputs
        ' A fresh page needs no change, so CorrectEntries reports False; after the typed è it
        ' replaces that character with ? and reports True.
        Assert.False(page.CorrectEntries())
        page.Controls.Find("ClosedText3", True)(0).Text = "Porta è aperta"

        Assert.True(page.CorrectEntries())
        Assert.Equal("Porta ? aperta", page.Controls.Find("ClosedText3", True)(0).Text)
        ' ClosedText3 is the third input, index 2 of SMS_CLOSED, and the cleaned text is what gets
        ' stored.
        Assert.Equal(Text64("Porta ? aperta"), page.SMS_CLOSED(2))
    End Sub

    <Fact>
    Public Sub AnalogLowThresholdAboveHighIsSwapped()
        Dim page As New PanelAnalogInputs
        Assert.False(page.CorrectEntries())
        Dim settings(63) As Byte
        ' Byte 24 is the low byte of AN2's high threshold at 16 + 7, and byte 26 the low byte of
        ' its low threshold at 16 + 9, so high 10 and low 20 are reversed and must be swapped.
        settings(16 + 8) = 10   ' AN2 high 10
        settings(16 + 10) = 20  ' AN2 low 20
        page.SET_SETTINGS(settings)

        Assert.True(page.CorrectEntries())
        Dim result() As Byte = page.GET_SETTINGS()
        Assert.Equal(20, result(16 + 8))
        Assert.Equal(10, result(16 + 10))
    End Sub

    <Fact>
    Public Sub AnalogUnitAndTextsKeepWhatTheModuleStores()
        Dim page As New PanelAnalogInputs
        ' The unit keeps ° but turns Ω into ?, while the SMS text turns é into ?, so the two
        ' fields accept different characters.
        page.Controls.Find("Unit1", True)(0).Text = "°Ω"
        page.Controls.Find("HighText2", True)(0).Text = "Température haute"

        Assert.True(page.CorrectEntries())
        Assert.Equal("°?", page.Controls.Find("Unit1", True)(0).Text)
        Assert.Equal(Text64("Temp?rature haute"), page.GET_INPUT2_SMS_HIGH())
    End Sub

    <Fact>
    Public Sub Smsb242ShowsInputs1To4AndRelays1To2()
        Dim digital As New PanelDigitalInputs With {.Model = 1}
        Dim analog As New PanelAnalogInputs With {.Model = 1}
        Assert.True(digital.Controls.Find("Row8", True)(0).Visible)
        Dim relays(63) As Byte
        ' Byte 16 of SETTINGS2 is input 1's relay and byte 15 of the analog settings is AN1's
        ' relay; both exceed 2.
        relays(16) = 4
        digital.SET_SETTINGS2(relays)
        relays(15) = 3
        analog.SET_SETTINGS(relays)

        ' Switching to model 0 hides rows 5 to 8 and brings both relay numbers down to 2.
        digital.Model = 0
        analog.Model = 0
        Assert.True(digital.Controls.Find("Row4", True)(0).Visible)
        For i As Integer = 5 To 8
            Assert.False(digital.Controls.Find("Row" & i, True)(0).Visible)
        Next
        Assert.Equal(2, digital.GET_SETTINGS2()(16))
        Assert.Equal(2, analog.GET_SETTINGS()(15))
    End Sub

    <Fact>
    Public Sub LanguageReachesTheCaptions()
        Dim digital As New PanelDigitalInputs
        Dim analog As New PanelAnalogInputs
        digital.Language = Localizations.languages.Deutsch
        analog.Language = Localizations.languages.Deutsch

        Dim german As System.Resources.ResourceManager = Localizations.GetLanguage(Localizations.languages.Deutsch)
        Assert.Contains(german.GetString("distr05"), Captions(digital))
        Assert.Contains(german.GetString("aistr22"), Captions(analog))
        ' The English text must be gone, so the captions were replaced rather than added to.
        Assert.DoesNotContain(Localizations.GetLanguage(Localizations.languages.English).GetString("distr05"), Captions(digital))
    End Sub

End Class
