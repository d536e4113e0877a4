''' <summary>
''' The notifications page's periodic SMS: sent every so many days or hours, at a time of day,
''' to one user. Its block (58): byte 0 on (1) or off (0); 1 every (1-99); 2 days (0) or hours
''' (1); 3 the hour (0-23); 4 the minute (0-59); 5 the user (1-8); 6-59 the text, ASCII,
''' zero-padded.
''' </summary>
Public Class PanelPeriodic
    Inherits UserControl

    ''' <summary>
    ''' Edits the periodic SMS block through a four-column table of controls, and packs it to 64
    ''' bytes or unpacks it back. GET_SETTINGS reads each control into its byte, and SET_SETTINGS
    ''' sets each control from its byte. The only other state is the caption language, which
    ''' ShowCaptions reads from _language both in the constructor and in the Language setter.
    ''' </summary>
    Private _language As Localizations.languages
    Private ReadOnly PeriodicGroup As New GroupBox With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Location = New Point(6, 6)}
    Private ReadOnly Table As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 4, .Location = New Point(6, 19)}
    Private ReadOnly SendBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly EveryLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    ''' <summary>
    ''' Until a block is loaded the defaults are every 7 days at 12:00 for user 1, with sending off.
    ''' </summary>
    Private ReadOnly EveryBox As New NumericUpDown With {.Minimum = 1, .Maximum = 99, .Value = 7, .Width = 60}
    Private ReadOnly DaysRadio As New RadioButton With {.AutoSize = True, .Checked = True}
    Private ReadOnly HoursRadio As New RadioButton With {.AutoSize = True}
    Private ReadOnly TimeLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly HourBox As New NumericUpDown With {.Maximum = 23, .Value = 12, .Width = 60}
    Private ReadOnly MinuteBox As New NumericUpDown With {.Maximum = 59, .Width = 60}
    Private ReadOnly UserLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly UserBox As New NumericUpDown With {.Minimum = 1, .Maximum = 8, .Width = 60}
    Private ReadOnly TextLabel As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    ''' <summary>
    ''' MaxLength 54 matches bytes 6-59, so a typed text fills at most the whole field.
    ''' </summary>
    Private ReadOnly SmsBox As New TextBox With {.MaxLength = 54, .Width = 360}

    Public Sub New()
        Table.Controls.Add(SendBox, 0, 0)
        Table.SetColumnSpan(SendBox, 4)
        Table.Controls.Add(EveryLabel, 0, 1)
        Table.Controls.Add(EveryBox, 1, 1)
        Table.Controls.Add(DaysRadio, 2, 1)
        Table.Controls.Add(HoursRadio, 3, 1)
        Table.Controls.Add(TimeLabel, 0, 2)
        Table.Controls.Add(HourBox, 1, 2)
        Table.Controls.Add(MinuteBox, 2, 2)
        Table.Controls.Add(UserLabel, 0, 3)
        Table.Controls.Add(UserBox, 1, 3)
        Table.Controls.Add(TextLabel, 0, 4)
        Table.Controls.Add(SmsBox, 1, 4)
        Table.SetColumnSpan(SmsBox, 3)
        PeriodicGroup.Controls.Add(Table)
        Me.Controls.Add(PeriodicGroup)
        ' Captions come from _language, which still holds its default value here.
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
        PeriodicGroup.Text = rm.GetString("work1")
        SendBox.Text = rm.GetString("work2")
        EveryLabel.Text = rm.GetString("work3")
        DaysRadio.Text = rm.GetString("work4")
        HoursRadio.Text = rm.GetString("work5")
        TimeLabel.Text = rm.GetString("work6")
        UserLabel.Text = rm.GetString("work7")
        TextLabel.Text = rm.GetString("work8")
    End Sub

    Public Function GET_SETTINGS() As Byte()
        Dim block(63) As Byte
        block(0) = If(SendBox.Checked, 1, 0)
        ' Every range here fits a byte, at most 99, 23, 59 and 8, so CByte cannot overflow.
        block(1) = CByte(EveryBox.Value)
        block(2) = If(HoursRadio.Checked, 1, 0)
        block(3) = CByte(HourBox.Value)
        block(4) = CByte(MinuteBox.Value)
        block(5) = CByte(UserBox.Value)
        ' The 54 bytes of text go to offsets 6-59; bytes 60-63 stay zero from the allocation.
        Array.Copy(AsciiToBytes(SmsBox.Text, 54), 0, block, 6, 54)
        Return block
    End Function

    Public Sub SET_SETTINGS(ByVal block() As Byte)
        ' Any nonzero byte counts as on, not just 1.
        SendBox.Checked = block(0) > 0
        set_numeric_safevalue(EveryBox, block(1))
        ' Any nonzero byte 2 picks hours; the two radio buttons share the table, so checking one
        ' clears the other.
        If block(2) > 0 Then HoursRadio.Checked = True Else DaysRadio.Checked = True
        set_numeric_safevalue(HourBox, block(3))
        set_numeric_safevalue(MinuteBox, block(4))
        set_numeric_safevalue(UserBox, block(5))
        ' Bytes 60-63 are not read.
        SmsBox.Text = BytesToAscii(SubBytes(block, 6, 54))
    End Sub

End Class
