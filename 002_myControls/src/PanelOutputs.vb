''' <summary>
''' The relay outputs page: the SMS sent when each relay opens and when it closes (blocks 43 to 50,
''' relay 1 open and close first) and the command words that switch a relay off and on (blocks 51
''' and 52). Each block holds one text in bytes 0-59, ASCII, zero-padded; a text holds at most 59
''' characters, so a zero always ends it. Bytes 60-63 are zero.
''' The SMSB242 (Model 0) has relays 1 and 2 only, so relays 3 and 4 are not shown for it.
''' </summary>
Public Class PanelOutputs
    Inherits UserControl

    ''' <summary>
    ''' Turns each relay's open and close SMS and the two command words into 64-byte blocks, and
    ''' back. The constructor builds four rows of text boxes, indexed 0 to 3 for relays 1 to 4. The
    ''' Model setter then hides rows and the Language setter sets the captions. Each GET_ function
    ''' packs one box through TextToBlock, and each SET_ sub unpacks one block through BlockToText.
    ''' Hiding a row leaves its text in place, so relays 3 and 4 still read and write their blocks
    ''' on the SMSB242. TextBytes is the text area of a block, bytes 0-59.
    ''' </summary>
    Private Const TextBytes As Integer = 60

    Private ReadOnly TextsGroup As New GroupBox
    Private ReadOnly OpenHeader As New Label
    Private ReadOnly CloseHeader As New Label
    Private ReadOnly RelayLabels(3) As Label
    Private ReadOnly OpenTexts(3) As TextBox
    Private ReadOnly CloseTexts(3) As TextBox
    Private ReadOnly CommandsGroup As New GroupBox
    Private ReadOnly OffLabel As New Label
    Private ReadOnly OffText As New TextBox
    Private ReadOnly OnLabel As New Label
    Private ReadOnly OnText As New TextBox
    Private ReadOnly NoteLabel As New Label

    Private _language As Localizations.languages
    Private _model As Integer

    Public Sub New()
        TextsGroup.SetBounds(8, 8, 710, 180)
        OpenHeader.SetBounds(100, 22, 295, 16)
        CloseHeader.SetBounds(405, 22, 295, 16)
        TextsGroup.Controls.AddRange(New Control() {OpenHeader, CloseHeader})
        For i As Integer = 0 To 3
            ' Rows are 32 pixels apart from y = 44: relay 1 is at 44 and relay 4 at 44 + 3 * 32 =
            ' 140, which with a 20-pixel box ends at 160, inside the group's 180-pixel height.
            Dim y As Integer = 44 + i * 32
            RelayLabels(i) = New Label With {.Name = "RelayLabel" & (i + 1)}
            RelayLabels(i).SetBounds(10, y + 3, 85, 16)
            ' MaxLength 59 stops typing at 59 characters, so byte 59 stays zero; it limits only
            ' what is typed, not text set from code such as BlockToText.
            OpenTexts(i) = New TextBox With {.Name = "OpenText" & (i + 1), .MaxLength = TextBytes - 1}
            OpenTexts(i).SetBounds(100, y, 295, 20)
            CloseTexts(i) = New TextBox With {.Name = "CloseText" & (i + 1), .MaxLength = TextBytes - 1}
            CloseTexts(i).SetBounds(405, y, 295, 20)
            TextsGroup.Controls.AddRange(New Control() {RelayLabels(i), OpenTexts(i), CloseTexts(i)})
        Next

        CommandsGroup.SetBounds(8, 196, 710, 88)
        OffLabel.SetBounds(10, 25, 260, 16)
        OffText.SetBounds(275, 22, 200, 20)
        OffText.MaxLength = TextBytes - 1
        OnLabel.SetBounds(10, 55, 260, 16)
        OnText.SetBounds(275, 52, 200, 20)
        OnText.MaxLength = TextBytes - 1
        CommandsGroup.Controls.AddRange(New Control() {OffLabel, OffText, OnLabel, OnText})

        NoteLabel.SetBounds(8, 292, 710, 16)
        Me.Controls.AddRange(New Control() {TextsGroup, CommandsGroup, NoteLabel})
        ' Both setters touch the row controls, so they can run only after the loop has made them:
        ' Model 0 starts with relays 3 and 4 hidden, and Language 0 fills every caption.
        Me.Model = 0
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
            TextsGroup.Text = rm.GetString("restr01")
            For i As Integer = 0 To 3
                ' One resource string serves all four labels, with the relay number appended; for
                ' example, i = 2 adds a space and 3.
                RelayLabels(i).Text = rm.GetString("restr02") & " " & (i + 1)
            Next
            OpenHeader.Text = rm.GetString("restr03")
            CloseHeader.Text = rm.GetString("restr04")
            CommandsGroup.Text = rm.GetString("restr05")
            OffLabel.Text = rm.GetString("restr06")
            OnLabel.Text = rm.GetString("restr07")
            NoteLabel.Text = rm.GetString("restr08")
        End Set
    End Property

    ''' <summary>
    ''' 0 the SMSB242 (relays 3 and 4 hidden), otherwise the SMSB482.
    ''' </summary>
    Public Property Model As Integer
        Get
            Return _model
        End Get
        Set(value As Integer)
            _model = value
            ' Only indices 2 and 3, relays 3 and 4, change; any nonzero model shows them, and
            ' relays 1 and 2 always stay visible.
            For i As Integer = 2 To 3
                RelayLabels(i).Visible = value <> 0
                OpenTexts(i).Visible = value <> 0
                CloseTexts(i).Visible = value <> 0
            Next
        End Set
    End Property

    ''' <summary>
    ''' The block starts as 64 zero bytes and only the first 60 bytes of the converted text are
    ''' copied in, so bytes 60-63 stay zero.
    ''' </summary>
    Private Shared Function TextToBlock(ByVal box As TextBox) As Byte()
        Dim block(63) As Byte
        Array.Copy(ByteConversion.AsciiToBytes(box.Text, TextBytes), block, TextBytes)
        Return block
    End Function

    ''' <summary>
    ''' Only bytes 0-59 of the block are read; bytes 60-63 are ignored.
    ''' </summary>
    Private Shared Sub BlockToText(ByVal box As TextBox, ByVal block() As Byte)
        box.Text = ByteConversion.BytesToAscii(ByteConversion.SubBytes(block, 0, TextBytes))
    End Sub

    ''' <summary>
    ''' Each GET_ and SET_ member below is tied to one box: relay n uses index n - 1 of OpenTexts or
    ''' CloseTexts.
    ''' </summary>
    Public Function GET_OUTPUT1_OPEN() As Byte()
        Return TextToBlock(OpenTexts(0))
    End Function

    Public Function GET_OUTPUT1_CLOSE() As Byte()
        Return TextToBlock(CloseTexts(0))
    End Function

    Public Function GET_OUTPUT2_OPEN() As Byte()
        Return TextToBlock(OpenTexts(1))
    End Function

    Public Function GET_OUTPUT2_CLOSE() As Byte()
        Return TextToBlock(CloseTexts(1))
    End Function

    Public Function GET_OUTPUT3_OPEN() As Byte()
        Return TextToBlock(OpenTexts(2))
    End Function

    Public Function GET_OUTPUT3_CLOSE() As Byte()
        Return TextToBlock(CloseTexts(2))
    End Function

    Public Function GET_OUTPUT4_OPEN() As Byte()
        Return TextToBlock(OpenTexts(3))
    End Function

    Public Function GET_OUTPUT4_CLOSE() As Byte()
        Return TextToBlock(CloseTexts(3))
    End Function

    ''' <summary>
    ''' The off and on command words go through the same 60-byte text area as the relay texts.
    ''' </summary>
    Public Function GET_OUTPUTS_CMD_OFF() As Byte()
        Return TextToBlock(OffText)
    End Function

    Public Function GET_OUTPUTS_CMD_ON() As Byte()
        Return TextToBlock(OnText)
    End Function

    Public Sub SET_OUTPUT1_OPEN(ByVal block() As Byte)
        BlockToText(OpenTexts(0), block)
    End Sub

    Public Sub SET_OUTPUT1_CLOSE(ByVal block() As Byte)
        BlockToText(CloseTexts(0), block)
    End Sub

    Public Sub SET_OUTPUT2_OPEN(ByVal block() As Byte)
        BlockToText(OpenTexts(1), block)
    End Sub

    Public Sub SET_OUTPUT2_CLOSE(ByVal block() As Byte)
        BlockToText(CloseTexts(1), block)
    End Sub

    Public Sub SET_OUTPUT3_OPEN(ByVal block() As Byte)
        BlockToText(OpenTexts(2), block)
    End Sub

    Public Sub SET_OUTPUT3_CLOSE(ByVal block() As Byte)
        BlockToText(CloseTexts(2), block)
    End Sub

    Public Sub SET_OUTPUT4_OPEN(ByVal block() As Byte)
        BlockToText(OpenTexts(3), block)
    End Sub

    Public Sub SET_OUTPUT4_CLOSE(ByVal block() As Byte)
        BlockToText(CloseTexts(3), block)
    End Sub

    Public Sub SET_OUTPUTS_CMD_OFF(ByVal block() As Byte)
        BlockToText(OffText, block)
    End Sub

    Public Sub SET_OUTPUTS_CMD_ON(ByVal block() As Byte)
        BlockToText(OnText, block)
    End Sub

End Class
