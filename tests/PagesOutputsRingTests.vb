''' <summary>
''' Exercises the outputs and ring pages. Each outputs SMS block must come back from its own getter,
''' model 0 must hide relays 3 and 4, and the ring settings must return byte for byte. Ring users
''' are loaded in three steps: clearing, adding each of 300 blocks, then filling the list. A second
''' load must replace the first, and setting Language must reach the German captions.
''' </summary>
Public Class PagesOutputsRingTests

    Private Shared Function Block(ByVal text As String) As Byte()
        Return ByteConversion.AsciiToBytes(text, 64)
    End Function

    <Fact>
    Public Sub OutputsBlocksComeBackFromTheirOwnFields()
        Using page As New PanelOutputs
            page.SET_OUTPUT1_OPEN(Block("relay 1 open"))
            page.SET_OUTPUT1_CLOSE(Block("relay 1 closed"))
            page.SET_OUTPUT2_OPEN(Block("relay 2 open"))
            page.SET_OUTPUT2_CLOSE(Block("relay 2 closed"))
            page.SET_OUTPUT3_OPEN(Block("relay 3 open"))
            page.SET_OUTPUT3_CLOSE(Block("relay 3 closed"))
            page.SET_OUTPUT4_OPEN(Block("relay 4 open"))
            ' A 59-character text, much longer than the others, fills most of the 64-byte block
            ' and must come back whole.
            page.SET_OUTPUT4_CLOSE(Block(New String("x"c, 59)))
            page.SET_OUTPUTS_CMD_OFF(Block("OFF"))
            page.SET_OUTPUTS_CMD_ON(Block("ON"))

            Assert.Equal(Block("relay 1 open"), page.GET_OUTPUT1_OPEN)
            Assert.Equal(Block("relay 1 closed"), page.GET_OUTPUT1_CLOSE)
            Assert.Equal(Block("relay 2 open"), page.GET_OUTPUT2_OPEN)
            Assert.Equal(Block("relay 2 closed"), page.GET_OUTPUT2_CLOSE)
            Assert.Equal(Block("relay 3 open"), page.GET_OUTPUT3_OPEN)
            Assert.Equal(Block("relay 3 closed"), page.GET_OUTPUT3_CLOSE)
            Assert.Equal(Block("relay 4 open"), page.GET_OUTPUT4_OPEN)
            Assert.Equal(Block(New String("x"c, 59)), page.GET_OUTPUT4_CLOSE)
            Assert.Equal(Block("OFF"), page.GET_OUTPUTS_CMD_OFF)
            Assert.Equal(Block("ON"), page.GET_OUTPUTS_CMD_ON)
        End Using
    End Sub

    <Fact>
    Public Sub Smsb242ShowsRelays1And2Only()
        ' The page sits on a shown form because WinForms reports a child as not visible while its
        ' parent form is hidden, which would fail the True checks.
        Using form As New Form, page As New PanelOutputs
            form.Controls.Add(page)
            form.Show()
            ' Model 1 shows relay 4; model 0 keeps relays 1 and 2 and hides 3 and 4.
            page.Model = 1
            Assert.True(page.Controls.Find("OpenText4", True)(0).Visible)
            page.Model = 0
            Assert.True(page.Controls.Find("OpenText2", True)(0).Visible)
            Assert.True(page.Controls.Find("CloseText2", True)(0).Visible)
            Assert.False(page.Controls.Find("OpenText3", True)(0).Visible)
            Assert.False(page.Controls.Find("CloseText4", True)(0).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub RingSettingsComeBackByteForByte()
        Dim settings(63) As Byte
        settings(0) = 1
        settings(1) = 3
        settings(2) = 1
        settings(3) = 2
        settings(4) = 1
        Using page As New PanelRing
            page.SET_SETTINGS(settings)
            Assert.Equal(settings, page.GET_SETTINGS)
        End Using
    End Sub

    ' The 300 blocks of a load: the given number of users, then empty blocks.
    Private Shared Function UserBlocks(ByVal users As Integer) As Byte()()
        ' Each block is 64 bytes: phone number in bytes 0 to 19, name in 20 to 39, the rest zero.
        ' User 7 gets "+4179000007" and "User 7".
        Dim blocks(299)() As Byte
        For i As Integer = 0 To 299
            blocks(i) = New Byte(63) {}
            If i < users Then
                Array.Copy(ByteConversion.AsciiToBytes("+4179000" & i.ToString("000"), 20), blocks(i), 20)
                Array.Copy(ByteConversion.AsciiToBytes("User " & i, 20), 0, blocks(i), 20, 20)
            End If
        Next
        Return blocks
    End Function

    ' As Form1.ReadFrombutler loads the ring users.
    Private Shared Sub Load(ByVal page As PanelRing, ByVal blocks As Byte()())
        page.CLEAR_USERS()
        For Each b As Byte() In blocks
            page.SET_USER(b)
        Next
        page.POPOLATE_USERS()
    End Sub

    <Fact>
    Public Sub RingUsersGoOutAndInAndASecondLoadReplacesTheFirst()
        Using page As New PanelRing
            Dim full As Byte()() = UserBlocks(300)
            Load(page, full)
            ' All 300 blocks come back in load order, empty ones included.
            Assert.Equal(full, page.GET_USERS)

            Dim five As Byte()() = UserBlocks(5)
            ' Five users are followed by 295 empty blocks. GET_USERS matching this shows the
            ' earlier users 5 to 299 are gone, and the list view holds only the five filled
            ' blocks.
            Load(page, five)
            Assert.Equal(five, page.GET_USERS)
            Assert.Equal(5, CType(page.Controls.Find("UsersList", True)(0), ListView).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageChangeReachesCaptions()
        Using outputs As New PanelOutputs, ring As New PanelRing
            outputs.Language = Localizations.languages.Deutsch
            ring.Language = Localizations.languages.Deutsch
            Assert.Equal("Relais 3", outputs.Controls.Find("RelayLabel3", True)(0).Text)
            Assert.Equal("Hinzufügen", ring.Controls.Find("AddButton", True)(0).Text)
        End Using
    End Sub

End Class
