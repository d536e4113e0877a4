''' <summary>
''' The users page: the module's four-character password and its eight users, one row each.
''' The password travels as text (Form1 makes block 4 of it). Each user has a block of its own
''' (blocks 13 to 20): bytes 0-19 the phone number and 20-39 the name, ASCII, zero-padded;
''' byte 40 receives alarms (1) or not (0); byte 41 may send commands (1) or not (0).
''' </summary>
Public Class PanelUsers
    Inherits UserControl

    Private _language As Localizations.languages
    ''' <summary>
    ''' Five columns: column 0 holds the captions, column 1 the password box and the phones, column
    ''' 2 the names, columns 3 and 4 the alarms and commands checkboxes. AutoSize lets the table
    ''' grow past the page, and the control's AutoScroll then scrolls it.
    ''' </summary>
    Private ReadOnly Table As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 5, .Location = New Point(6, 6)}
    Private ReadOnly PasswordLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly PasswordBox As New PasswordTextbox With {.Width = 70}
    Private ReadOnly PhoneHeader As New Label With {.AutoSize = True}
    Private ReadOnly NameHeader As New Label With {.AutoSize = True}
    Private ReadOnly AlarmsHeader As New Label With {.AutoSize = True}
    Private ReadOnly CommandsHeader As New Label With {.AutoSize = True}
    ''' <summary>
    ''' Each array's index is the user number less one, from 0 to 7, so the first row is index 0 in
    ''' all five arrays.
    ''' </summary>
    Private ReadOnly UserLabels(7) As Label
    Private ReadOnly PhoneBoxes(7) As TextBox
    Private ReadOnly NameBoxes(7) As TextBox
    Private ReadOnly AlarmsBoxes(7) As CheckBox
    Private ReadOnly CommandsBoxes(7) As CheckBox

    Public Sub New()
        Me.AutoScroll = True
        Table.Controls.Add(PasswordLabel, 0, 0)
        Table.Controls.Add(PasswordBox, 1, 0)
        ' The headers start in column 1 of row 1 so they stand over the user rows' fields; column
        ' 0 of that row stays empty.
        Table.Controls.Add(PhoneHeader, 1, 1)
        Table.Controls.Add(NameHeader, 2, 1)
        Table.Controls.Add(AlarmsHeader, 3, 1)
        Table.Controls.Add(CommandsHeader, 4, 1)
        For i = 0 To 7
            UserLabels(i) = New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
            ' MaxLength 20 matches the 20-byte phone and name fields of the block, so typed text
            ' is never cut when it is stored.
            PhoneBoxes(i) = New TextBox With {.MaxLength = 20, .Width = 150}
            NameBoxes(i) = New TextBox With {.MaxLength = 20, .Width = 150}
            AlarmsBoxes(i) = New CheckBox With {.AutoSize = True, .Anchor = AnchorStyles.None}
            CommandsBoxes(i) = New CheckBox With {.AutoSize = True, .Anchor = AnchorStyles.None}
            ' User i goes in row i + 2, after the password row and the header row: user 1 in row
            ' 2, user 8 in row 9.
            Table.Controls.Add(UserLabels(i), 0, i + 2)
            Table.Controls.Add(PhoneBoxes(i), 1, i + 2)
            Table.Controls.Add(NameBoxes(i), 2, i + 2)
            Table.Controls.Add(AlarmsBoxes(i), 3, i + 2)
            Table.Controls.Add(CommandsBoxes(i), 4, i + 2)
        Next
        Me.Controls.Add(Table)
        ' Runs with _language still at its default value, so every caption has text before
        ' Language is ever set.
        ShowCaptions()
    End Sub

    ''' <summary>
    ''' The language of the captions; setting it shows them in that language.
    ''' </summary>
    Public Property Language As Localizations.languages
        Get
            Return _language
        End Get
        Set(value As Localizations.languages)
            _language = value
            ShowCaptions()
        End Set
    End Property

    Private Sub ShowCaptions()
        Dim rm As System.Resources.ResourceManager = Localizations.GetLanguage(_language)
        PasswordLabel.Text = rm.GetString("urstr1")
        PhoneHeader.Text = rm.GetString("urstr3")
        NameHeader.Text = rm.GetString("urstr4")
        AlarmsHeader.Text = rm.GetString("urstr5")
        CommandsHeader.Text = rm.GetString("urstr6")
        For i = 0 To 7
            ' Each row's caption is the urstr2 text, a space and the number 1 to 8.
            UserLabels(i).Text = rm.GetString("urstr2") & " " & (i + 1)
        Next
    End Sub

    Public Function GET_PASSWORD() As String
        Return PasswordBox.Text
    End Function

    Public Sub SET_PASSWORD(ByVal password As String)
        PasswordBox.Text = password
    End Sub

    Private Function GetUser(ByVal index As Integer) As Byte()
        ' Bytes 42 to 63 are never written here and are sent as 0.
        Dim block(63) As Byte
        ' AsciiToBytes pads with zeros or cuts to exactly 20 bytes, so the phone "12" becomes 49,
        ' 50 and eighteen zeros.
        Array.Copy(AsciiToBytes(PhoneBoxes(index).Text, 20), 0, block, 0, 20)
        Array.Copy(AsciiToBytes(NameBoxes(index).Text, 20), 0, block, 20, 20)
        ' Always written as exactly 1 or 0, whatever SetUser read.
        block(40) = If(AlarmsBoxes(index).Checked, 1, 0)
        block(41) = If(CommandsBoxes(index).Checked, 1, 0)
        Return block
    End Function

    Private Sub SetUser(ByVal index As Integer, ByVal block() As Byte)
        ' BytesToAscii stops at the first zero byte, so the padding never reaches the text box.
        ' The block needs at least 42 bytes, since bytes 40 and 41 are read below.
        PhoneBoxes(index).Text = BytesToAscii(SubBytes(block, 0, 20))
        NameBoxes(index).Text = BytesToAscii(SubBytes(block, 20, 20))
        ' Any nonzero byte checks the box, so a stored 2 comes back from GetUser as 1.
        AlarmsBoxes(index).Checked = block(40) > 0
        CommandsBoxes(index).Checked = block(41) > 0
    End Sub

    ''' <summary>
    ''' Each GET_USERn returns user n's row, index n - 1, as a fresh 64-byte block.
    ''' </summary>
    Public Function GET_USER1() As Byte()
        Return GetUser(0)
    End Function

    Public Function GET_USER2() As Byte()
        Return GetUser(1)
    End Function

    Public Function GET_USER3() As Byte()
        Return GetUser(2)
    End Function

    Public Function GET_USER4() As Byte()
        Return GetUser(3)
    End Function

    Public Function GET_USER5() As Byte()
        Return GetUser(4)
    End Function

    Public Function GET_USER6() As Byte()
        Return GetUser(5)
    End Function

    Public Function GET_USER7() As Byte()
        Return GetUser(6)
    End Function

    Public Function GET_USER8() As Byte()
        Return GetUser(7)
    End Function

    ''' <summary>
    ''' Each SET_USERn fills row n - 1 from a block laid out as GetUser builds it.
    ''' </summary>
    Public Sub SET_USER1(ByVal block() As Byte)
        SetUser(0, block)
    End Sub

    Public Sub SET_USER2(ByVal block() As Byte)
        SetUser(1, block)
    End Sub

    Public Sub SET_USER3(ByVal block() As Byte)
        SetUser(2, block)
    End Sub

    Public Sub SET_USER4(ByVal block() As Byte)
        SetUser(3, block)
    End Sub

    Public Sub SET_USER5(ByVal block() As Byte)
        SetUser(4, block)
    End Sub

    Public Sub SET_USER6(ByVal block() As Byte)
        SetUser(5, block)
    End Sub

    Public Sub SET_USER7(ByVal block() As Byte)
        SetUser(6, block)
    End Sub

    Public Sub SET_USER8(ByVal block() As Byte)
        SetUser(7, block)
    End Sub

End Class
