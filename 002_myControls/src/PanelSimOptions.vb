''' <summary>
''' The SIM page: the credit check, how the credit is asked of the operator, and the low credit
''' alert. Its block (57): byte 0 credit checked and shown (1) or not (0); 1 asked by SMS (0) or
''' by USSD code (1); 2-21 the number or code and 22-41 the request text, ASCII, zero-padded;
''' 42 check every so many hours (1-168); 43 low credit alert on (1) or off (0); 44-45 the
''' alert's threshold in currency units (0-9999), high byte first; 46 the alert's user (1-8).
''' The answer's sender is text of its own (Form1 makes block 59 of it).
''' </summary>
Public Class PanelSimOptions
    Inherits UserControl

    ''' <summary>
    ''' Edits the SIM block through three groups stacked top to bottom: the credit check, the
    ''' request and the low credit alert, each laid out by its own table. GET_SIM_OPTIONS packs the
    ''' controls into 64 bytes, and SET_SIM_OPTION sets them back from a block, both using the same
    ''' offsets. The sender box takes part in neither; it is read and written only through
    ''' GetSender. ShowCaptions fills every caption from _language in the constructor and again
    ''' whenever Language is set.
    ''' </summary>
    Private _language As Localizations.languages
    ''' <summary>
    ''' A top-down flow without wrapping keeps the three groups in one column, in the order they are
    ''' added.
    ''' </summary>
    Private ReadOnly Groups As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .Location = New Point(6, 6)}
    Private ReadOnly CheckGroup As New GroupBox With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
    Private ReadOnly CheckTable As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 3, .Location = New Point(6, 19)}
    Private ReadOnly CreditBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly EveryLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    ''' <summary>
    ''' Hours 1-168 match byte 42, and 24 is the default until a block is loaded.
    ''' </summary>
    Private ReadOnly HoursBox As New NumericUpDown With {.Minimum = 1, .Maximum = 168, .Value = 24, .Width = 60}
    Private ReadOnly HoursLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly RequestGroup As New GroupBox With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
    Private ReadOnly RequestTable As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 3, .Location = New Point(6, 19)}
    Private ReadOnly AskLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly SmsRadio As New RadioButton With {.AutoSize = True, .Checked = True}
    Private ReadOnly UssdRadio As New RadioButton With {.AutoSize = True}
    Private ReadOnly NumberLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    ''' <summary>
    ''' MaxLength 20 on the number, request and sender boxes matches the 20-byte fields; a
    ''' 20-character text fills its field with no zero after it.
    ''' </summary>
    Private ReadOnly NumberBox As New TextBox With {.MaxLength = 20, .Width = 150}
    Private ReadOnly RequestLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly RequestBox As New TextBox With {.MaxLength = 20, .Width = 150}
    Private ReadOnly SenderLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly SenderBox As New TextBox With {.MaxLength = 20, .Width = 150}
    ''' <summary>
    ''' With AutoSize on, a maximum width of 420 and a height of 0 make the note wrap at 420 pixels
    ''' and grow downward.
    ''' </summary>
    Private ReadOnly OperatorNote As New Label With {.AutoSize = True, .MaximumSize = New Size(420, 0)}
    Private ReadOnly SenderNote As New Label With {.AutoSize = True, .MaximumSize = New Size(420, 0)}
    Private ReadOnly AlertGroup As New GroupBox With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
    Private ReadOnly AlertTable As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 3, .Location = New Point(6, 19)}
    Private ReadOnly AlertBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly BelowLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    ''' <summary>
    ''' The range 0-9999 fits the two bytes 44-45.
    ''' </summary>
    Private ReadOnly ThresholdBox As New NumericUpDown With {.Maximum = 9999, .Value = 5, .Width = 60}
    Private ReadOnly UnitsLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly UserLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly UserBox As New NumericUpDown With {.Minimum = 1, .Maximum = 8, .Width = 60}
    Private ReadOnly UserNote As New Label With {.AutoSize = True, .MaximumSize = New Size(420, 0)}

    Public Sub New()
        ' The page scrolls when the stacked groups are taller than it.
        Me.AutoScroll = True
        CheckTable.Controls.Add(CreditBox, 0, 0)
        CheckTable.SetColumnSpan(CreditBox, 3)
        CheckTable.Controls.Add(EveryLabel, 0, 1)
        CheckTable.Controls.Add(HoursBox, 1, 1)
        CheckTable.Controls.Add(HoursLabel, 2, 1)
        CheckGroup.Controls.Add(CheckTable)

        RequestTable.Controls.Add(AskLabel, 0, 0)
        RequestTable.Controls.Add(SmsRadio, 1, 0)
        RequestTable.Controls.Add(UssdRadio, 2, 0)
        RequestTable.Controls.Add(NumberLabel, 0, 1)
        RequestTable.Controls.Add(NumberBox, 1, 1)
        RequestTable.Controls.Add(RequestLabel, 0, 2)
        RequestTable.Controls.Add(RequestBox, 1, 2)
        RequestTable.Controls.Add(SenderLabel, 0, 3)
        RequestTable.Controls.Add(SenderBox, 1, 3)
        RequestTable.Controls.Add(OperatorNote, 0, 4)
        RequestTable.SetColumnSpan(OperatorNote, 3)
        RequestTable.Controls.Add(SenderNote, 0, 5)
        RequestTable.SetColumnSpan(SenderNote, 3)
        ' Each text box spans columns 1 and 2, leaving column 0 to its label.
        For Each box As TextBox In {NumberBox, RequestBox, SenderBox}
            RequestTable.SetColumnSpan(box, 2)
        Next
        RequestGroup.Controls.Add(RequestTable)

        AlertTable.Controls.Add(AlertBox, 0, 0)
        AlertTable.SetColumnSpan(AlertBox, 3)
        AlertTable.Controls.Add(BelowLabel, 0, 1)
        AlertTable.Controls.Add(ThresholdBox, 1, 1)
        AlertTable.Controls.Add(UnitsLabel, 2, 1)
        AlertTable.Controls.Add(UserLabel, 0, 2)
        AlertTable.Controls.Add(UserBox, 1, 2)
        AlertTable.Controls.Add(UserNote, 0, 3)
        AlertTable.SetColumnSpan(UserNote, 3)
        AlertGroup.Controls.Add(AlertTable)

        ' The order here is the top-to-bottom order on the page.
        Groups.Controls.AddRange({CheckGroup, RequestGroup, AlertGroup})
        Me.Controls.Add(Groups)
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
        CheckGroup.Text = rm.GetString("psostr01")
        CreditBox.Text = rm.GetString("psostr02")
        EveryLabel.Text = rm.GetString("psostr03")
        HoursLabel.Text = rm.GetString("psostr04")
        RequestGroup.Text = rm.GetString("psostr05")
        AskLabel.Text = rm.GetString("psostr06")
        SmsRadio.Text = rm.GetString("psostr07")
        UssdRadio.Text = rm.GetString("psostr08")
        NumberLabel.Text = rm.GetString("psostr09")
        RequestLabel.Text = rm.GetString("psostr10")
        SenderLabel.Text = rm.GetString("psostr11")
        OperatorNote.Text = rm.GetString("psostr12")
        SenderNote.Text = rm.GetString("psostr13")
        AlertGroup.Text = rm.GetString("psostr14")
        AlertBox.Text = rm.GetString("psostr15")
        BelowLabel.Text = rm.GetString("psostr16")
        UnitsLabel.Text = rm.GetString("psostr17")
        UserLabel.Text = rm.GetString("psostr18")
        UserNote.Text = rm.GetString("psostr19")
    End Sub

    ''' <summary>
    ''' The name or number the operator's answer comes from.
    ''' </summary>
    Public Property GetSender As String
        Get
            ' Neither GET_SIM_OPTIONS nor SET_SIM_OPTION touches this box, so its text reaches and
            ' leaves the page only here.
            Return SenderBox.Text
        End Get
        Set(value As String)
            SenderBox.Text = value
        End Set
    End Property

    Public Function GET_SIM_OPTIONS() As Byte()
        ' A new 64-byte block is all zero, so bytes 47-63, which are never set, stay zero.
        Dim block(63) As Byte
        block(0) = If(CreditBox.Checked, 1, 0)
        block(1) = If(UssdRadio.Checked, 1, 0)
        ' The number goes to bytes 2-21 and the request text to bytes 22-41, 20 bytes each.
        Array.Copy(AsciiToBytes(NumberBox.Text, 20), 0, block, 2, 20)
        Array.Copy(AsciiToBytes(RequestBox.Text, 20), 0, block, 22, 20)
        ' The range 1-168 fits a byte.
        block(42) = CByte(HoursBox.Value)
        block(43) = If(AlertBox.Checked, 1, 0)
        ' The threshold takes two bytes, high first, as SET_SIM_OPTION reads them back.
        block(44) = HighByte(CUShort(ThresholdBox.Value))
        block(45) = LowByte(CUShort(ThresholdBox.Value))
        block(46) = CByte(UserBox.Value)
        Return block
    End Function

    Public Sub SET_SIM_OPTION(ByVal block() As Byte)
        ' Any nonzero byte 0 counts as on.
        CreditBox.Checked = block(0) > 0
        ' Any nonzero byte 1 picks USSD; the two radio buttons share a table, so checking one
        ' clears the other.
        If block(1) > 0 Then UssdRadio.Checked = True Else SmsRadio.Checked = True
        ' The text fields are read from the same offsets they are written to.
        NumberBox.Text = BytesToAscii(SubBytes(block, 2, 20))
        RequestBox.Text = BytesToAscii(SubBytes(block, 22, 20))
        set_numeric_safevalue(HoursBox, block(42))
        AlertBox.Checked = block(43) > 0
        ' The two bytes join high first: 4 and 210 give 4 * 256 + 210 = 1234.
        set_numeric_safevalue(ThresholdBox, CInt(block(44)) * 256 + block(45))
        ' The user comes from byte 46, where GET_SIM_OPTIONS writes it.
        set_numeric_safevalue(UserBox, block(46))
    End Sub

End Class
