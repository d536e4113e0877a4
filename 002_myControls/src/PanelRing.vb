''' <summary>
''' The ring mode page: a ring from an accepted caller switches a relay for the pulse time.
''' Settings block (60): byte 0 enabled (1) or not (0), byte 1 the relay (1-4), bytes 2-3 the pulse
''' time in seconds (1-65535, high byte first), byte 4 any caller (1) or listed users only (0).
''' User blocks (61-360, one user a block, the list's users first): bytes 0-19 the phone number and
''' bytes 20-39 the name, ASCII, zero-padded. A block whose phone number is empty holds no user.
''' All other bytes are zero.
''' </summary>
Public Class PanelRing
    Inherits UserControl

    Private Const MaxUsers As Integer = 300
    Private Const FieldBytes As Integer = 20

    Private ReadOnly SettingsGroup As New GroupBox
    Private ReadOnly EnabledCheck As New CheckBox
    Private ReadOnly RelayLabel As New Label
    Private ReadOnly RelayNumber As New NumericUpDown
    Private ReadOnly PulseLabel As New Label
    Private ReadOnly PulseTime As New NumericUpDown
    Private ReadOnly CallersLabel As New Label
    Private ReadOnly ListedOnlyRadio As New RadioButton
    Private ReadOnly AnyCallerRadio As New RadioButton
    Private ReadOnly RingNote As New Label

    Private ReadOnly UsersGroup As New GroupBox
    Private WithEvents UsersList As New ListView
    Private ReadOnly NumberColumn As New ColumnHeader
    Private ReadOnly PhoneColumn As New ColumnHeader
    Private ReadOnly NameColumn As New ColumnHeader
    Private ReadOnly EditPanel As New Panel
    Private ReadOnly PhoneLabel As New Label
    Private ReadOnly PhoneText As New TextBox
    Private ReadOnly NameLabel As New Label
    Private ReadOnly NameText As New TextBox
    Private WithEvents AddButton As New Button
    Private WithEvents ChangeButton As New Button
    Private WithEvents RemoveButton As New Button
    Private ReadOnly EditNote As New Label
    Private ReadOnly CountLabel As New Label
    Private ReadOnly LimitLabel As New Label

    ''' <summary>
    ''' The page's users, each {phone number, name}, in block order.
    ''' </summary>
    Private ReadOnly users As New List(Of String())
    Private _language As Localizations.languages

    Public Sub New()
        EnabledCheck.SetBounds(10, 20, 300, 20)
        RelayLabel.SetBounds(10, 48, 240, 16)
        RelayNumber.SetBounds(255, 46, 60, 20)
        RelayNumber.Minimum = 1
        RelayNumber.Maximum = 4
        PulseLabel.SetBounds(10, 76, 240, 16)
        PulseTime.SetBounds(255, 74, 80, 20)
        PulseTime.Minimum = 1
        PulseTime.Maximum = 65535
        CallersLabel.SetBounds(360, 22, 300, 16)
        ListedOnlyRadio.SetBounds(370, 44, 300, 20)
        ListedOnlyRadio.Checked = True
        AnyCallerRadio.SetBounds(370, 68, 300, 20)
        RingNote.SetBounds(10, 100, 690, 16)
        SettingsGroup.Height = 124
        SettingsGroup.Dock = DockStyle.Top
        SettingsGroup.Controls.AddRange(New Control() {EnabledCheck, RelayLabel, RelayNumber, PulseLabel, PulseTime,
                                                       CallersLabel, ListedOnlyRadio, AnyCallerRadio, RingNote})

        UsersList.Name = "UsersList"
        UsersList.View = View.Details
        UsersList.FullRowSelect = True
        UsersList.HideSelection = False
        UsersList.MultiSelect = False
        NumberColumn.Width = 50
        PhoneColumn.Width = 180
        NameColumn.Width = 200
        UsersList.Columns.AddRange(New ColumnHeader() {NumberColumn, PhoneColumn, NameColumn})
        UsersList.Dock = DockStyle.Fill

        PhoneLabel.SetBounds(5, 8, 150, 16)
        PhoneText.SetBounds(5, 26, 160, 20)
        PhoneText.MaxLength = FieldBytes
        NameLabel.SetBounds(175, 8, 150, 16)
        NameText.SetBounds(175, 26, 160, 20)
        NameText.MaxLength = FieldBytes
        AddButton.Name = "AddButton"
        AddButton.SetBounds(345, 24, 90, 24)
        ChangeButton.SetBounds(440, 24, 90, 24)
        RemoveButton.SetBounds(535, 24, 90, 24)
        EditNote.SetBounds(5, 54, 620, 16)
        CountLabel.SetBounds(5, 74, 300, 16)
        LimitLabel.SetBounds(310, 74, 300, 16)
        EditPanel.Height = 96
        EditPanel.Dock = DockStyle.Bottom
        EditPanel.Controls.AddRange(New Control() {PhoneLabel, PhoneText, NameLabel, NameText, AddButton, ChangeButton,
                                                   RemoveButton, EditNote, CountLabel, LimitLabel})

        ' The filling control comes first: docking lays out the last added first.
        UsersGroup.Dock = DockStyle.Fill
        UsersGroup.Controls.AddRange(New Control() {UsersList, EditPanel})
        Me.Controls.AddRange(New Control() {UsersGroup, SettingsGroup})
        Me.Language = 0
    End Sub

    ''' <summary>
    ''' Takes every caption of the page from the language's resources.
    ''' </summary>
    Public Property Language As Localizations.languages
        Get
            Return _language
        End Get
        Set(value As Localizations.languages)
            _language = value
            Dim rm As System.Resources.ResourceManager = Localizations.GetLanguage(value)
            SettingsGroup.Text = rm.GetString("rinstr01")
            EnabledCheck.Text = rm.GetString("rinstr02")
            RelayLabel.Text = rm.GetString("rinstr03")
            PulseLabel.Text = rm.GetString("rinstr04")
            CallersLabel.Text = rm.GetString("rinstr05")
            ListedOnlyRadio.Text = rm.GetString("rinstr06")
            AnyCallerRadio.Text = rm.GetString("rinstr07")
            RingNote.Text = rm.GetString("rinstr08")
            UsersGroup.Text = rm.GetString("rinstr09")
            NumberColumn.Text = rm.GetString("rinstr10")
            PhoneColumn.Text = rm.GetString("rinstr11")
            PhoneLabel.Text = rm.GetString("rinstr11")
            NameColumn.Text = rm.GetString("rinstr12")
            NameLabel.Text = rm.GetString("rinstr12")
            AddButton.Text = rm.GetString("rinstr13")
            ChangeButton.Text = rm.GetString("rinstr14")
            RemoveButton.Text = rm.GetString("rinstr15")
            EditNote.Text = rm.GetString("rinstr16")
            LimitLabel.Text = rm.GetString("rinstr18")
            ShowCount()
        End Set
    End Property

    Public Function GET_SETTINGS() As Byte()
        Dim block(63) As Byte
        block(0) = If(EnabledCheck.Checked, CByte(1), CByte(0))
        block(1) = CByte(RelayNumber.Value)
        block(2) = ByteConversion.HighByte(CUShort(PulseTime.Value))
        block(3) = ByteConversion.LowByte(CUShort(PulseTime.Value))
        block(4) = If(AnyCallerRadio.Checked, CByte(1), CByte(0))
        Return block
    End Function

    Public Sub SET_SETTINGS(ByVal block() As Byte)
        EnabledCheck.Checked = block(0) <> 0
        TSafe.set_numeric_safevalue(RelayNumber, block(1))
        TSafe.set_numeric_safevalue(PulseTime, CInt(block(2)) * 256 + block(3))
        If block(4) <> 0 Then
            AnyCallerRadio.Checked = True
        Else
            ListedOnlyRadio.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Empties the list, before a load adds its users with SET_USER.
    ''' </summary>
    Public Sub CLEAR_USERS()
        users.Clear()
        ShowUsers()
    End Sub

    ''' <summary>
    ''' Adds the user a block holds; a block with an empty phone number (an empty block) adds none.
    ''' The list on the page shows it after POPOLATE_USERS.
    ''' </summary>
    Public Sub SET_USER(ByVal block() As Byte)
        If block(0) = 0 Then Return
        users.Add(New String() {ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, 0, FieldBytes)),
                                ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, FieldBytes, FieldBytes))})
    End Sub

    ''' <summary>
    ''' Shows the users added by SET_USER.
    ''' </summary>
    Public Sub POPOLATE_USERS()
        ShowUsers()
    End Sub

    ''' <summary>
    ''' Always 300 blocks: the page's users first, then empty blocks.
    ''' </summary>
    Public Function GET_USERS() As Byte()()
        Dim blocks(MaxUsers - 1)() As Byte
        For i As Integer = 0 To MaxUsers - 1
            blocks(i) = New Byte(63) {}
            If i < users.Count Then
                Array.Copy(ByteConversion.AsciiToBytes(users(i)(0), FieldBytes), 0, blocks(i), 0, FieldBytes)
                Array.Copy(ByteConversion.AsciiToBytes(users(i)(1), FieldBytes), 0, blocks(i), FieldBytes, FieldBytes)
            End If
        Next
        Return blocks
    End Function

    Private Sub ShowUsers()
        UsersList.BeginUpdate()
        UsersList.Items.Clear()
        For i As Integer = 0 To users.Count - 1
            UsersList.Items.Add(New ListViewItem(New String() {(i + 1).ToString, users(i)(0), users(i)(1)}))
        Next
        UsersList.EndUpdate()
        ShowCount()
    End Sub

    Private Sub ShowCount()
        CountLabel.Text = Localizations.GetLanguage(_language).GetString("rinstr17") & " " & users.Count
    End Sub

    Private Sub UsersList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UsersList.SelectedIndexChanged
        If UsersList.SelectedIndices.Count = 0 Then Return
        Dim user() As String = users(UsersList.SelectedIndices(0))
        PhoneText.Text = user(0)
        NameText.Text = user(1)
    End Sub

    ' A user is a phone number: without one it is not added, as its block would read as empty.
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If PhoneText.Text = "" OrElse users.Count >= MaxUsers Then Return
        users.Add(New String() {PhoneText.Text, NameText.Text})
        ShowUsers()
    End Sub

    Private Sub ChangeButton_Click(sender As Object, e As EventArgs) Handles ChangeButton.Click
        If PhoneText.Text = "" OrElse UsersList.SelectedIndices.Count = 0 Then Return
        users(UsersList.SelectedIndices(0)) = New String() {PhoneText.Text, NameText.Text}
        ShowUsers()
    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        If UsersList.SelectedIndices.Count = 0 Then Return
        users.RemoveAt(UsersList.SelectedIndices(0))
        ShowUsers()
    End Sub

End Class
