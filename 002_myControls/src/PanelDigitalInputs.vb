''' <summary>
''' The digital inputs page: for each input 1 to 8 whether it is enabled, whether its contact is
''' normally closed (the input is then active while open), its delay, the relay switched on while it
''' is active, and the SMS sent when it closes and when it opens. Layout of its blocks:
''' settings (block 1): bytes 0-7 inputs 1-8 enabled (1 yes, 0 no), bytes 8-15 inputs 1-8 normally
''' closed (1 yes, 0 no), bytes 16-31 inputs 1-8 delay in seconds, a word each (high byte first);
''' settings 2 (block 3): bytes 0-7 inputs 1-8 SMS on closing (1 yes, 0 no), bytes 8-15 inputs 1-8
''' SMS on opening (1 yes, 0 no), bytes 16-23 inputs 1-8 relay (0 none, 1 to 4);
''' SMS_CLOSED(i) and SMS_OPEN(i) (blocks 22-29 and 30-37): the text of input i + 1, ASCII in bytes
''' 0-59, zero-padded. Other bytes are 0.
''' </summary>
Public Class PanelDigitalInputs
    Inherits UserControl

    Private Const Inputs As Integer = 8
    Private Const TextLength As Integer = 60

    Private _language As Localizations.languages
    Private _model As Integer

    Private ReadOnly TitleLabel As New Label With {.Location = New Point(12, 8), .AutoSize = True}
    Private ReadOnly HeaderLabels(6) As Label
    Private ReadOnly NoteLabels(3) As Label
    Private ReadOnly Tips As New ToolTip

    Private ReadOnly Rows(Inputs - 1) As Panel
    Private ReadOnly EnabledChecks(Inputs - 1) As CheckBox
    Private ReadOnly ClosedChecks(Inputs - 1) As CheckBox
    Private ReadOnly Delays(Inputs - 1) As NumericUpDown
    Private ReadOnly Relays(Inputs - 1) As NumericUpDown
    Private ReadOnly SmsClosedChecks(Inputs - 1) As CheckBox
    Private ReadOnly ClosedTexts(Inputs - 1) As TextBox
    Private ReadOnly SmsOpenChecks(Inputs - 1) As CheckBox
    Private ReadOnly OpenTexts(Inputs - 1) As TextBox

    Public Sub New()
        TitleLabel.Font = New Font(Me.Font, FontStyle.Bold)
        Me.Controls.Add(TitleLabel)

        ' Column headers: input, enabled, normally closed, delay, relay, SMS on closing, on opening.
        Dim headerX() As Integer = {12, 62, 122, 204, 284, 336, 520}
        Dim headerWidth() As Integer = {48, 58, 80, 78, 50, 180, 180}
        For c As Integer = 0 To 6
            HeaderLabels(c) = New Label With {.Location = New Point(headerX(c), 36), .Size = New Size(headerWidth(c), 32)}
            Me.Controls.Add(HeaderLabels(c))
        Next

        For i As Integer = 0 To Inputs - 1
            Rows(i) = New Panel With {.Name = "Row" & (i + 1), .Location = New Point(0, 72 + i * 28), .Size = New Size(726, 26)}
            Rows(i).Controls.Add(New Label With {.Text = "IN" & (i + 1), .Location = New Point(12, 5), .AutoSize = True})
            EnabledChecks(i) = New CheckBox With {.Location = New Point(80, 4), .Size = New Size(18, 18)}
            ClosedChecks(i) = New CheckBox With {.Location = New Point(150, 4), .Size = New Size(18, 18)}
            Delays(i) = New NumericUpDown With {.Location = New Point(204, 2), .Width = 60, .Maximum = 3600}
            Relays(i) = New NumericUpDown With {.Location = New Point(284, 2), .Width = 44, .Maximum = 4}
            SmsClosedChecks(i) = New CheckBox With {.Location = New Point(336, 4), .Size = New Size(18, 18)}
            ClosedTexts(i) = New TextBox With {.Name = "ClosedText" & (i + 1), .Location = New Point(356, 2), .Width = 158, .MaxLength = TextLength}
            SmsOpenChecks(i) = New CheckBox With {.Location = New Point(520, 4), .Size = New Size(18, 18)}
            OpenTexts(i) = New TextBox With {.Location = New Point(540, 2), .Width = 158, .MaxLength = TextLength}
            Rows(i).Controls.AddRange(New Control() {EnabledChecks(i), ClosedChecks(i), Delays(i), Relays(i),
                                                     SmsClosedChecks(i), ClosedTexts(i), SmsOpenChecks(i), OpenTexts(i)})
            Me.Controls.Add(Rows(i))
        Next

        For n As Integer = 0 To 3
            NoteLabels(n) = New Label With {.Location = New Point(12, 304 + n * 20), .AutoSize = True}
            Me.Controls.Add(NoteLabels(n))
        Next

        Me.Model = 0
        ShowCaptions()
    End Sub

    Public Property Language As Localizations.languages
        Get
            Return _language
        End Get
        Set(ByVal value As Localizations.languages)
            _language = value
            ShowCaptions()
        End Set
    End Property

    ''' <summary>
    ''' 0 is the SMSB242: inputs 5 to 8 are hidden and a relay choice goes up to 2 (a higher one
    ''' becomes 2). Any other value is the SMSB482: all eight inputs and relays up to 4.
    ''' </summary>
    Public Property Model As Integer
        Get
            Return _model
        End Get
        Set(ByVal value As Integer)
            _model = value
            For i As Integer = 0 To Inputs - 1
                Rows(i).Visible = (value <> 0 OrElse i < 4)
                Relays(i).Maximum = If(value = 0, 2, 4)
            Next
            NoteLabels(3).Visible = (value = 0)
        End Set
    End Property

    Private Sub ShowCaptions()
        Dim rm As System.Resources.ResourceManager = Localizations.GetLanguage(_language)
        TitleLabel.Text = rm.GetString("distr01")
        For c As Integer = 0 To 6
            HeaderLabels(c).Text = rm.GetString("distr" & (c + 2).ToString("00"))
        Next
        For i As Integer = 0 To Inputs - 1
            Tips.SetToolTip(EnabledChecks(i), rm.GetString("distr09"))
            Tips.SetToolTip(ClosedChecks(i), rm.GetString("distr10"))
            Tips.SetToolTip(Delays(i), rm.GetString("distr11"))
            Tips.SetToolTip(Relays(i), rm.GetString("distr12"))
            Tips.SetToolTip(SmsClosedChecks(i), rm.GetString("distr13"))
            Tips.SetToolTip(SmsOpenChecks(i), rm.GetString("distr14"))
            Tips.SetToolTip(ClosedTexts(i), rm.GetString("distr15"))
            Tips.SetToolTip(OpenTexts(i), rm.GetString("distr16"))
        Next
        For n As Integer = 0 To 3
            NoteLabels(n).Text = rm.GetString("distr" & (n + 17).ToString("00"))
        Next
    End Sub

    Public Function GET_SETTINGS() As Byte()
        Dim block(63) As Byte
        For i As Integer = 0 To Inputs - 1
            block(i) = If(EnabledChecks(i).Checked, 1, 0)
            block(8 + i) = If(ClosedChecks(i).Checked, 1, 0)
            block(16 + 2 * i) = ByteConversion.HighByte(CUShort(Delays(i).Value))
            block(17 + 2 * i) = ByteConversion.LowByte(CUShort(Delays(i).Value))
        Next
        Return block
    End Function

    Public Sub SET_SETTINGS(ByVal block() As Byte)
        For i As Integer = 0 To Inputs - 1
            EnabledChecks(i).Checked = (block(i) <> 0)
            ClosedChecks(i).Checked = (block(8 + i) <> 0)
            TSafe.set_numeric_safevalue(Delays(i), CInt(block(16 + 2 * i)) * 256 + block(17 + 2 * i))
        Next
    End Sub

    Public Function GET_SETTINGS2() As Byte()
        Dim block(63) As Byte
        For i As Integer = 0 To Inputs - 1
            block(i) = If(SmsClosedChecks(i).Checked, 1, 0)
            block(8 + i) = If(SmsOpenChecks(i).Checked, 1, 0)
            block(16 + i) = CByte(Relays(i).Value)
        Next
        Return block
    End Function

    Public Sub SET_SETTINGS2(ByVal block() As Byte)
        For i As Integer = 0 To Inputs - 1
            SmsClosedChecks(i).Checked = (block(i) <> 0)
            SmsOpenChecks(i).Checked = (block(8 + i) <> 0)
            TSafe.set_numeric_safevalue(Relays(i), block(16 + i))
        Next
    End Sub

    ''' <summary>
    ''' The text sent when input index + 1 closes (index 0 to 7).
    ''' </summary>
    Public Property SMS_CLOSED(ByVal index As Integer) As Byte()
        Get
            Return ByteConversion.AsciiToBytes(ClosedTexts(index).Text, 64)
        End Get
        Set(ByVal value As Byte())
            ClosedTexts(index).Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(value, 0, TextLength))
        End Set
    End Property

    ''' <summary>
    ''' The text sent when input index + 1 opens (index 0 to 7).
    ''' </summary>
    Public Property SMS_OPEN(ByVal index As Integer) As Byte()
        Get
            Return ByteConversion.AsciiToBytes(OpenTexts(index).Text, 64)
        End Get
        Set(ByVal value As Byte())
            OpenTexts(index).Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(value, 0, TextLength))
        End Set
    End Property

    ''' <summary>
    ''' Called before the image is built: corrects what the module cannot store and tells the user
    ''' when something was corrected.
    ''' </summary>
    Public Sub ValidateData()
        If CorrectEntries() Then
            MsgBox(Localizations.GetLanguage(_language).GetString("msgstr01"), MsgBoxStyle.Exclamation, TitleLabel.Text)
        End If
    End Sub

    ''' <summary>
    ''' The text boxes take any character, the module stores ASCII: every other character becomes
    ''' "?", as it would be written. True when a text changed.
    ''' </summary>
    Friend Function CorrectEntries() As Boolean
        Dim corrected As Boolean = False
        For Each box As TextBox In ClosedTexts.Concat(OpenTexts)
            Dim stored As String = ByteConversion.BytesToAscii(ByteConversion.AsciiToBytes(box.Text, TextLength))
            If stored <> box.Text Then
                box.Text = stored
                corrected = True
            End If
        Next
        Return corrected
    End Function

End Class
