''' <summary>
''' The analog inputs page: for AN1 and AN2 the unit and decimals the synoptic shows the value with,
''' the high and low thresholds (in steps of the last decimal, as the module reports the value),
''' the hysteresis, whether crossing each threshold sends its SMS, and the relay switched on while
''' the value is beyond a threshold. Layout of its blocks:
''' settings (block 2): AN1 in bytes 0-15 and AN2 in bytes 16-31, each: +0-5 unit, six ISO-8859-1
''' character codes, zero-padded; +6 decimals (0 to 3); +7-8 high threshold and +9-10 low threshold,
''' signed words (high byte first); +11-12 hysteresis, a word (0 to 32767); +13 SMS above the high
''' threshold and +14 SMS below the low one (1 yes, 0 no); +15 relay (0 none, 1 to 4);
''' INPUT1/INPUT2 SMS HIGH/LOW (blocks 39-42): the text, ASCII in bytes 0-59, zero-padded.
''' Other bytes are 0.
''' </summary>
Public Class PanelAnalogInputs
    Inherits UserControl

    Private Const TextLength As Integer = 60
    Private Const UnitLength As Integer = 6

    Private Shared ReadOnly UnitCharset As System.Text.Encoding =
        System.Text.Encoding.GetEncoding("ISO-8859-1", System.Text.EncoderFallback.ReplacementFallback, System.Text.DecoderFallback.ReplacementFallback)

    Private _language As Localizations.languages
    Private _model As Integer

    Private ReadOnly TitleLabel As New Label With {.Location = New Point(12, 8), .AutoSize = True}
    Private ReadOnly NoteLabels(3) As Label
    Private ReadOnly Tips As New ToolTip

    ' One element for each channel, AN1 and AN2.
    Private ReadOnly Groups(1) As GroupBox
    Private ReadOnly RowLabels(1, 5) As Label
    Private ReadOnly Units(1) As TextBox
    Private ReadOnly DecimalsBoxes(1) As NumericUpDown
    Private ReadOnly HighThresholds(1) As NumericUpDown
    Private ReadOnly LowThresholds(1) As NumericUpDown
    Private ReadOnly Hysteresis(1) As NumericUpDown
    Private ReadOnly Relays(1) As NumericUpDown
    Private ReadOnly SmsHighChecks(1) As CheckBox
    Private ReadOnly HighTexts(1) As TextBox
    Private ReadOnly SmsLowChecks(1) As CheckBox
    Private ReadOnly LowTexts(1) As TextBox

    Public Sub New()
        TitleLabel.Font = New Font(Me.Font, FontStyle.Bold)
        Me.Controls.Add(TitleLabel)

        For c As Integer = 0 To 1
            Groups(c) = New GroupBox With {.Location = New Point(12 + c * 357, 36), .Size = New Size(345, 310)}
            ' Rows: unit, decimals, high threshold, low threshold, hysteresis, relay.
            For r As Integer = 0 To 5
                RowLabels(c, r) = New Label With {.Location = New Point(10, 27 + r * 28), .Size = New Size(150, 20)}
                Groups(c).Controls.Add(RowLabels(c, r))
            Next
            Units(c) = New TextBox With {.Name = "Unit" & (c + 1), .Location = New Point(165, 24), .Width = 70, .MaxLength = UnitLength}
            DecimalsBoxes(c) = New NumericUpDown With {.Location = New Point(165, 52), .Width = 50, .Maximum = 3}
            HighThresholds(c) = New NumericUpDown With {.Location = New Point(165, 80), .Width = 80, .Minimum = Short.MinValue, .Maximum = Short.MaxValue}
            LowThresholds(c) = New NumericUpDown With {.Location = New Point(165, 108), .Width = 80, .Minimum = Short.MinValue, .Maximum = Short.MaxValue}
            Hysteresis(c) = New NumericUpDown With {.Location = New Point(165, 136), .Width = 80, .Maximum = Short.MaxValue}
            Relays(c) = New NumericUpDown With {.Location = New Point(165, 164), .Width = 50, .Maximum = 4}
            SmsHighChecks(c) = New CheckBox With {.Location = New Point(10, 194), .Size = New Size(325, 20)}
            HighTexts(c) = New TextBox With {.Name = "HighText" & (c + 1), .Location = New Point(10, 216), .Width = 325, .MaxLength = TextLength}
            SmsLowChecks(c) = New CheckBox With {.Location = New Point(10, 248), .Size = New Size(325, 20)}
            LowTexts(c) = New TextBox With {.Location = New Point(10, 270), .Width = 325, .MaxLength = TextLength}
            Groups(c).Controls.AddRange(New Control() {Units(c), DecimalsBoxes(c), HighThresholds(c), LowThresholds(c), Hysteresis(c),
                                                       Relays(c), SmsHighChecks(c), HighTexts(c), SmsLowChecks(c), LowTexts(c)})
            Me.Controls.Add(Groups(c))
        Next

        For n As Integer = 0 To 3
            NoteLabels(n) = New Label With {.Location = New Point(12, 356 + n * 20), .AutoSize = True}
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
    ''' 0 is the SMSB242: a relay choice goes up to 2 (a higher one becomes 2). Any other value is
    ''' the SMSB482: relays up to 4.
    ''' </summary>
    Public Property Model As Integer
        Get
            Return _model
        End Get
        Set(ByVal value As Integer)
            _model = value
            For c As Integer = 0 To 1
                Relays(c).Maximum = If(value = 0, 2, 4)
            Next
            NoteLabels(3).Visible = (value = 0)
        End Set
    End Property

    Private Sub ShowCaptions()
        Dim rm As System.Resources.ResourceManager = Localizations.GetLanguage(_language)
        TitleLabel.Text = rm.GetString("aistr01")
        Dim rowKeys() As String = {"aistr02", "aistr03", "aistr04", "aistr05", "aistr06", "aistr09"}
        For c As Integer = 0 To 1
            Groups(c).Text = rm.GetString("aistr" & (22 + c))
            For r As Integer = 0 To 5
                RowLabels(c, r).Text = rm.GetString(rowKeys(r))
            Next
            SmsHighChecks(c).Text = rm.GetString("aistr07")
            SmsLowChecks(c).Text = rm.GetString("aistr08")
            Tips.SetToolTip(Units(c), rm.GetString("aistr10"))
            Tips.SetToolTip(DecimalsBoxes(c), rm.GetString("aistr11"))
            Tips.SetToolTip(HighThresholds(c), rm.GetString("aistr12"))
            Tips.SetToolTip(LowThresholds(c), rm.GetString("aistr13"))
            Tips.SetToolTip(Hysteresis(c), rm.GetString("aistr14"))
            Tips.SetToolTip(Relays(c), rm.GetString("aistr15"))
            Tips.SetToolTip(HighTexts(c), rm.GetString("aistr16"))
            Tips.SetToolTip(LowTexts(c), rm.GetString("aistr17"))
        Next
        For n As Integer = 0 To 3
            NoteLabels(n).Text = rm.GetString("aistr" & (18 + n))
        Next
    End Sub

    Public Function GET_SETTINGS() As Byte()
        Dim block(63) As Byte
        For c As Integer = 0 To 1
            Dim b As Integer = c * 16
            Dim unit() As Byte = UnitCharset.GetBytes(Units(c).Text)
            Array.Copy(unit, 0, block, b, Math.Min(unit.Length, UnitLength))
            block(b + 6) = CByte(DecimalsBoxes(c).Value)
            PutWord(block, b + 7, HighThresholds(c).Value)
            PutWord(block, b + 9, LowThresholds(c).Value)
            PutWord(block, b + 11, Hysteresis(c).Value)
            block(b + 13) = If(SmsHighChecks(c).Checked, 1, 0)
            block(b + 14) = If(SmsLowChecks(c).Checked, 1, 0)
            block(b + 15) = CByte(Relays(c).Value)
        Next
        Return block
    End Function

    Public Sub SET_SETTINGS(ByVal block() As Byte)
        Using mu As New MeasureUnitCharset
            For c As Integer = 0 To 1
                Dim b As Integer = c * 16
                Units(c).Text = mu.ConvertCharsetValuesToString(ByteConversion.SubBytes(block, b, UnitLength))
                TSafe.set_numeric_safevalue(DecimalsBoxes(c), block(b + 6))
                TSafe.set_numeric_safevalue(HighThresholds(c), ByteConversion.BytesToSignedWord(block(b + 7), block(b + 8)))
                TSafe.set_numeric_safevalue(LowThresholds(c), ByteConversion.BytesToSignedWord(block(b + 9), block(b + 10)))
                TSafe.set_numeric_safevalue(Hysteresis(c), CInt(block(b + 11)) * 256 + block(b + 12))
                SmsHighChecks(c).Checked = (block(b + 13) <> 0)
                SmsLowChecks(c).Checked = (block(b + 14) <> 0)
                TSafe.set_numeric_safevalue(Relays(c), block(b + 15))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A word, high byte first; a negative value as its two's complement.
    ''' </summary>
    Private Shared Sub PutWord(ByVal block() As Byte, ByVal index As Integer, ByVal value As Integer)
        Dim word As UInt16 = CUShort(value And &HFFFF)
        block(index) = ByteConversion.HighByte(word)
        block(index + 1) = ByteConversion.LowByte(word)
    End Sub

    Public Function GET_INPUT1_SMS_HIGH() As Byte()
        Return ByteConversion.AsciiToBytes(HighTexts(0).Text, 64)
    End Function

    Public Sub SET_INPUT1_SMS_HIGH(ByVal block() As Byte)
        HighTexts(0).Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, 0, TextLength))
    End Sub

    Public Function GET_INPUT1_SMS_LOW() As Byte()
        Return ByteConversion.AsciiToBytes(LowTexts(0).Text, 64)
    End Function

    Public Sub SET_INPUT1_SMS_LOW(ByVal block() As Byte)
        LowTexts(0).Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, 0, TextLength))
    End Sub

    Public Function GET_INPUT2_SMS_HIGH() As Byte()
        Return ByteConversion.AsciiToBytes(HighTexts(1).Text, 64)
    End Function

    Public Sub SET_INPUT2_SMS_HIGH(ByVal block() As Byte)
        HighTexts(1).Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, 0, TextLength))
    End Sub

    Public Function GET_INPUT2_SMS_LOW() As Byte()
        Return ByteConversion.AsciiToBytes(LowTexts(1).Text, 64)
    End Function

    Public Sub SET_INPUT2_SMS_LOW(ByVal block() As Byte)
        LowTexts(1).Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, 0, TextLength))
    End Sub

    ''' <summary>
    ''' Called before the image is built: corrects what the module cannot use and tells the user
    ''' when something was corrected.
    ''' </summary>
    Public Sub ValidateData()
        If CorrectEntries() Then
            MsgBox(Localizations.GetLanguage(_language).GetString("msgstr02"), MsgBoxStyle.Exclamation, TitleLabel.Text)
        End If
    End Sub

    ''' <summary>
    ''' A low threshold above the high one is swapped with it. The unit keeps ISO-8859-1 characters
    ''' and the texts ASCII ones: every other character becomes "?", as it would be written. True
    ''' when something changed.
    ''' </summary>
    Friend Function CorrectEntries() As Boolean
        Dim corrected As Boolean = False
        For c As Integer = 0 To 1
            If LowThresholds(c).Value > HighThresholds(c).Value Then
                Dim low As Decimal = LowThresholds(c).Value
                LowThresholds(c).Value = HighThresholds(c).Value
                HighThresholds(c).Value = low
                corrected = True
            End If
            Dim unit As String = UnitCharset.GetString(UnitCharset.GetBytes(Units(c).Text))
            If unit <> Units(c).Text Then
                Units(c).Text = unit
                corrected = True
            End If
            For Each box As TextBox In {HighTexts(c), LowTexts(c)}
                Dim stored As String = ByteConversion.BytesToAscii(ByteConversion.AsciiToBytes(box.Text, TextLength))
                If stored <> box.Text Then
                    box.Text = stored
                    corrected = True
                End If
            Next
        Next
        Return corrected
    End Function

End Class
