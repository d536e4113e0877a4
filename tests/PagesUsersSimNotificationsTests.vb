''' <summary>
''' Exercises the users, SIM options, power-fail and periodic pages. Blocks built field by field
''' must come back from the getters unchanged, and numbers out of range must be clamped. A theory
''' then checks, for each page type, that setting Language by name switches a caption between German
''' and English in both directions.
''' </summary>
Public Class PagesUsersSimNotificationsTests

    ''' <summary>
    ''' Needs an even number of arguments, integer values in 0 to 255, and strings that fit their
    ''' place in the 64 bytes; unset bytes stay zero.
    ''' </summary>
    Private Shared Function Block(ByVal ParamArray fields() As Object) As Byte()
        ' Pairs of (first byte, value): a String is written as ASCII, an Integer as one byte.
        Dim result(63) As Byte
        For i = 0 To fields.Length - 1 Step 2
            If TypeOf fields(i + 1) Is String Then
                Dim text() As Byte = System.Text.Encoding.ASCII.GetBytes(CStr(fields(i + 1)))
                Array.Copy(text, 0, result, CInt(fields(i)), text.Length)
            Else
                result(CInt(fields(i))) = CByte(fields(i + 1))
            End If
        Next
        Return result
    End Function

    Private Shared Function Captions(ByVal parent As Control) As IEnumerable(Of String)
        ' Each control's children come before its own Text, and the top control's own Text is left
        ' out.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Captions(c).Concat({c.Text}))
    End Function

    <Fact>
    Public Sub UsersKeepEachFieldInItsByte()
        Using page As New PanelUsers
            ' The 19-character number goes to bytes 0 to 18, the name fills all 20 bytes from 20,
            ' and bytes 40 and 41 are set to 1.
            Dim user() As Byte = Block(0, "+391234567890123456", 20, "Anna Rossi Bianchi X", 40, 1, 41, 1)
            page.SET_USER3(user)
            page.SET_PASSWORD("AB12")
            Assert.Equal(user, page.GET_USER3())
            ' User 4 was never set, so it must come back as 64 zeros, showing that user 3 did not
            ' spill over.
            Assert.Equal(New Byte(63) {}, page.GET_USER4())
            Assert.Equal("AB12", page.GET_PASSWORD())
        End Using
    End Sub

    <Fact>
    Public Sub SimOptionsKeepEachFieldInItsByte()
        Using page As New PanelSimOptions
            Dim options() As Byte = Block(0, 1, 1, 1, 2, "*123#", 22, "CREDITO RESIDUO SIM1", 42, 6, 43, 1, 44, 1, 45, 44, 46, 3)
            page.SET_SIM_OPTION(options)
            ' The sender is a separate text property, not part of the options block.
            page.GetSender = "TIM"
            Assert.Equal(options, page.GET_SIM_OPTIONS())
            Assert.Equal("TIM", page.GetSender)
        End Using
    End Sub

    <Fact>
    Public Sub PowerfailKeepsItsThreeBlocks()
        Using page As New PanelPowerfail
            Dim settings() As Byte = Block(0, 0, 1, 1, 2, 45)
            ' A 60-character text checks that a long message comes back whole.
            Dim fail() As Byte = Block(0, New String("F"c, 60))
            Dim up() As Byte = Block(0, "Power is back")
            page.SET_SETTINGS(settings)
            page.SET_POWER_FAIL_SMS(fail)
            page.SET_POWER_UP_SMS(up)
            Assert.Equal(settings, page.GET_SETTINGS())
            Assert.Equal(fail, page.GET_POWER_FAIL_SMS())
            Assert.Equal(up, page.GET_POWER_UP_SMS())
        End Using
    End Sub

    <Fact>
    Public Sub PeriodicKeepsEachFieldInItsByte()
        Using page As New PanelPeriodic
            Dim settings() As Byte = Block(0, 1, 1, 30, 2, 1, 3, 8, 4, 45, 5, 6, 6, New String("P"c, 54))
            page.SET_SETTINGS(settings)
            Assert.Equal(settings, page.GET_SETTINGS())
        End Using
    End Sub

    <Fact>
    Public Sub NumbersOutOfRangeAreClamped()
        Using sim As New PanelSimOptions, power As New PanelPowerfail, periodic As New PanelPeriodic
            sim.SET_SIM_OPTION(Block(42, 0, 44, 255, 45, 255, 46, 9))
            ' Byte 42 rises from 0 to 1 and 43 stays 0. Bytes 44 and 45 fall from 255 each to &H27
            ' and &HF, which read high byte first is 9999, and byte 46 falls from 9 to 8.
            Assert.Equal(New Byte() {1, 0, &H27, &HF, 8}, sim.GET_SIM_OPTIONS().Skip(42).Take(5).ToArray())
            power.SET_SETTINGS(Block(2, 200))
            ' Byte 2 is capped at 120.
            Assert.Equal(120, power.GET_SETTINGS()(2))
            periodic.SET_SETTINGS(Block(1, 0, 3, 24, 4, 60, 5, 0))
            ' Bytes 1 and 5 rise from 0 to 1, byte 2 stays 0, and bytes 3 and 4 come down to 23
            ' and 59.
            Assert.Equal(New Byte() {1, 0, 23, 59, 1}, periodic.GET_SETTINGS().Skip(1).Take(5).ToArray())
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(PanelUsers), "urstr3")>
    <InlineData(GetType(PanelSimOptions), "psostr02")>
    <InlineData(GetType(PanelPowerfail), "pwrstr02")>
    <InlineData(GetType(PanelPeriodic), "work1")>
    Public Sub LanguageReachesTheCaptions(ByVal pageType As Type, ByVal key As String)
        Dim english As String = Localizations.GetLanguage(Localizations.languages.English).GetString(key)
        Dim german As String = Localizations.GetLanguage(Localizations.languages.Deutsch).GetString(key)
        ' The key must differ between languages, or the checks below would prove nothing.
        Assert.NotEqual(english, german)
        Using page As UserControl = CType(Activator.CreateInstance(pageType), UserControl)
            ' CallByName sets Language by name, since the page is held only as a UserControl.
            CallByName(page, "Language", CallType.Let, Localizations.languages.Deutsch)
            Assert.Contains(german, Captions(page))
            Assert.DoesNotContain(english, Captions(page))
            ' Switching back to English must restore the English caption.
            CallByName(page, "Language", CallType.Let, Localizations.languages.English)
            Assert.Contains(english, Captions(page))
        End Using
    End Sub

End Class
