''' <summary>
''' The notifications page's power supply part: an SMS when the power fails and one when it
''' returns. Its settings block (53): byte 0 power fail SMS on (1) or off (0); 1 power up SMS on
''' (1) or off (0); 2 the wait before sending, in seconds (0-120). The power fail SMS (block 54)
''' and the power up SMS (block 55): bytes 0-59 the text, ASCII, zero-padded.
''' </summary>
Public Class PanelPowerfail
    Inherits UserControl

    ''' <summary>
    ''' Edits three power supply blocks, the settings block and the two SMS texts, each packed to 64
    ''' bytes or unpacked by its own GET_ and SET_ pair. The controls sit in a two-column table
    ''' inside a group. ShowCaptions fills their captions from _language in the constructor and
    ''' whenever Language is set.
    ''' </summary>
    Private _language As Localizations.languages
    Private ReadOnly PowerGroup As New GroupBox With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Location = New Point(6, 6)}
    Private ReadOnly Table As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .Location = New Point(6, 19)}
    ''' <summary>
    ''' Until a block is loaded, both SMS are on, the wait is 10 seconds and the texts are the
    ''' defaults below.
    ''' </summary>
    Private ReadOnly FailBox As New CheckBox With {.AutoSize = True, .Checked = True}
    Private ReadOnly UpBox As New CheckBox With {.AutoSize = True, .Checked = True}
    Private ReadOnly WaitLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly WaitBox As New NumericUpDown With {.Maximum = 120, .Value = 10, .Width = 60}
    Private ReadOnly FailLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    ''' <summary>
    ''' MaxLength 60 allows all of bytes 0-59 to be text, so a 60-character text leaves no zero in
    ''' them.
    ''' </summary>
    Private ReadOnly FailSmsBox As New TextBox With {.MaxLength = 60, .Width = 400, .Text = "POWER FAILURE"}
    Private ReadOnly UpLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly UpSmsBox As New TextBox With {.MaxLength = 60, .Width = 400, .Text = "POWER RESTORED"}

    Public Sub New()
        Table.Controls.Add(FailBox, 0, 0)
        Table.SetColumnSpan(FailBox, 2)
        Table.Controls.Add(UpBox, 0, 1)
        Table.SetColumnSpan(UpBox, 2)
        Table.Controls.Add(WaitLabel, 0, 2)
        Table.Controls.Add(WaitBox, 1, 2)
        Table.Controls.Add(FailLabel, 0, 3)
        Table.Controls.Add(FailSmsBox, 1, 3)
        Table.Controls.Add(UpLabel, 0, 4)
        Table.Controls.Add(UpSmsBox, 1, 4)
        PowerGroup.Controls.Add(Table)
        Me.Controls.Add(PowerGroup)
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
        PowerGroup.Text = rm.GetString("pwrstr01")
        FailBox.Text = rm.GetString("pwrstr02")
        UpBox.Text = rm.GetString("pwrstr03")
        WaitLabel.Text = rm.GetString("pwrstr04")
        FailLabel.Text = rm.GetString("pwrstr05")
        UpLabel.Text = rm.GetString("pwrstr06")
    End Sub

    Public Function GET_SETTINGS() As Byte()
        Dim block(63) As Byte
        ' Only bytes 0-2 are set; bytes 3-63 stay zero.
        block(0) = If(FailBox.Checked, 1, 0)
        block(1) = If(UpBox.Checked, 1, 0)
        ' The wait is 0-120, so it fits a byte.
        block(2) = CByte(WaitBox.Value)
        Return block
    End Function

    Public Sub SET_SETTINGS(ByVal block() As Byte)
        ' Any nonzero byte counts as on.
        FailBox.Checked = block(0) > 0
        UpBox.Checked = block(1) > 0
        set_numeric_safevalue(WaitBox, block(2))
    End Sub

    Public Function GET_POWER_FAIL_SMS() As Byte()
        Dim block(63) As Byte
        ' The first 60 bytes of the converted text fill bytes 0-59; bytes 60-63 stay zero.
        Array.Copy(AsciiToBytes(FailSmsBox.Text, 60), block, 60)
        Return block
    End Function

    Public Sub SET_POWER_FAIL_SMS(ByVal block() As Byte)
        ' Only bytes 0-59 are read, and the same layout serves the power up SMS below.
        FailSmsBox.Text = BytesToAscii(SubBytes(block, 0, 60))
    End Sub

    Public Function GET_POWER_UP_SMS() As Byte()
        Dim block(63) As Byte
        Array.Copy(AsciiToBytes(UpSmsBox.Text, 60), block, 60)
        Return block
    End Function

    Public Sub SET_POWER_UP_SMS(ByVal block() As Byte)
        UpSmsBox.Text = BytesToAscii(SubBytes(block, 0, 60))
    End Sub

End Class
