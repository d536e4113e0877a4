' Drives a WPF status panel by turning values that callers push in into the Visibility, Fill or
' Content of named XAML elements. Write-only properties and Set_ methods each own one group of
' elements and keep no other state. Bit-packed bytes become black or white rectangles for relays
' and inputs, small integers choose how many signal bars or service labels show, and a DateTime
' fills the clock and lights one weekday label. HideAll and Clear reset the panel, and the Loaded
' handler runs them in that order, so the defaults Clear sets replace what HideAll hid. Set_Model
' switches between the smaller and larger layout by hiding or showing the extra relay and input
' rows.
Imports System.Drawing.Text
Imports System.IO.Path
Imports System.Windows
Imports System.Windows.Media

Public Class Synoptic

    Dim FontCollection As PrivateFontCollection

    ''' <summary>
    ''' Holds one clock reading as seven raw bytes, in the order year, month, day, dayweek, hours,
    ''' minutes, seconds; the byte-array constructor reads that same order from indices 0 to 6.
    ''' </summary>
    Public Class SMSB482_DATETIME
        Public Property year As Byte
        Public Property month As Byte
        Public Property day As Byte
        Public Property dayweek As Byte
        Public Property hours As Byte
        Public Property minutes As Byte
        Public Property seconds As Byte

        Sub New(ByVal _year As Byte,
                ByVal _month As Byte,
                ByVal _day As Byte,
                ByVal _dayweek As Byte,
                ByVal _hours As Byte,
                ByVal _minutes As Byte,
                ByVal _seconds As Byte)
            Me.year = _year
            Me.month = _month
            Me.day = _day
            Me.dayweek = _dayweek
            Me.hours = _hours
            Me.minutes = _minutes
            Me.seconds = _seconds

        End Sub

        ''' <summary>
        ''' The array needs at least seven elements, or the reads throw IndexOutOfRangeException;
        ''' any bytes after index 6 are ignored, and nothing checks that the values form a valid
        ''' date.
        ''' </summary>
        Sub New(ByVal datetime() As Byte)
            Me.year = datetime(0)
            Me.month = datetime(1)
            Me.day = datetime(2)
            Me.dayweek = datetime(3)
            Me.hours = datetime(4)
            Me.minutes = datetime(5)
            Me.seconds = datetime(6)
        End Sub

    End Class

    ''' <summary>
    ''' The four symbol properties use Hidden rather than Collapsed, so a hidden icon keeps its
    ''' layout slot and the other elements do not shift.
    ''' </summary>
    Public WriteOnly Property Set_Simbol_Sim_Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then
                SIM_image.Visibility = Windows.Visibility.Visible
            Else
                SIM_image.Visibility = Windows.Visibility.Hidden
            End If
        End Set
    End Property

    Public WriteOnly Property Set_Simbol_Sms_Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then
                SMS_image.Visibility = Windows.Visibility.Visible
            Else
                SMS_image.Visibility = Windows.Visibility.Hidden
            End If
        End Set
    End Property

    Public WriteOnly Property Set_Simbol_Wait_Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then
                WAIT_image.Visibility = Windows.Visibility.Visible
            Else
                WAIT_image.Visibility = Windows.Visibility.Hidden
            End If
        End Set
    End Property

    ''' <summary>
    ''' Showing the alert also hides Credit_Label, but clearing the alert leaves the credit hidden;
    ''' only a later Set_Credit(True, ...) shows it again.
    ''' </summary>
    Public WriteOnly Property Set_Simbol_Alert_Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then
                ALERT_image.Visibility = Windows.Visibility.Visible
                Credit_Label.Visibility = Windows.Visibility.Hidden
            Else
                ALERT_image.Visibility = Windows.Visibility.Hidden
            End If
        End Set
    End Property

    ''' <summary>
    ''' Encodes service level as a count of labels: 1 shows GSM only, 2 shows GSM and GPRS, and 0 or
    ''' any other value hides both (Clear passes 0).
    ''' </summary>
    Public WriteOnly Property Set_Service As Byte
        Set(ByVal value As Byte)
            Select Case value
                Case 1
                    Gsm_Label.Visibility = Windows.Visibility.Visible
                    Gprs_Label.Visibility = Windows.Visibility.Hidden
                Case 2
                    Gsm_Label.Visibility = Windows.Visibility.Visible
                    Gprs_Label.Visibility = Windows.Visibility.Visible
                Case Else
                    Gsm_Label.Visibility = Windows.Visibility.Hidden
                    Gprs_Label.Visibility = Windows.Visibility.Hidden
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The four antenna elements are made visible on every call, even for 0, so after Clear the
    ''' antenna icon shows with no bars.
    ''' </summary>
    Public WriteOnly Property Set_Signal As Byte
        Set(ByVal value As Byte)
            Ant0.Visibility = Windows.Visibility.Visible
            Ant1.Visibility = Windows.Visibility.Visible
            Ant2.Visibility = Windows.Visibility.Visible
            Ant3.Visibility = Windows.Visibility.Visible
            ' The value is a bar count, and bars 1..value show. For example, 3 shows Sign1 to
            ' Sign3 and collapses Sign4 and Sign5, while 0 or anything above 5 collapses all five.
            ' Collapsed removes the bars from layout, unlike the Hidden used by HideAll.
            Select Case value
                Case 1
                    Sign1_Rect.Visibility = Windows.Visibility.Visible
                    Sign2_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign3_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign4_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign5_Rect.Visibility = Windows.Visibility.Collapsed
                Case 2
                    Sign1_Rect.Visibility = Windows.Visibility.Visible
                    Sign2_Rect.Visibility = Windows.Visibility.Visible
                    Sign3_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign4_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign5_Rect.Visibility = Windows.Visibility.Collapsed
                Case 3
                    Sign1_Rect.Visibility = Windows.Visibility.Visible
                    Sign2_Rect.Visibility = Windows.Visibility.Visible
                    Sign3_Rect.Visibility = Windows.Visibility.Visible
                    Sign4_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign5_Rect.Visibility = Windows.Visibility.Collapsed
                Case 4
                    Sign1_Rect.Visibility = Windows.Visibility.Visible
                    Sign2_Rect.Visibility = Windows.Visibility.Visible
                    Sign3_Rect.Visibility = Windows.Visibility.Visible
                    Sign4_Rect.Visibility = Windows.Visibility.Visible
                    Sign5_Rect.Visibility = Windows.Visibility.Collapsed
                Case 5
                    Sign1_Rect.Visibility = Windows.Visibility.Visible
                    Sign2_Rect.Visibility = Windows.Visibility.Visible
                    Sign3_Rect.Visibility = Windows.Visibility.Visible
                    Sign4_Rect.Visibility = Windows.Visibility.Visible
                    Sign5_Rect.Visibility = Windows.Visibility.Visible
                Case Else
                    Sign1_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign2_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign3_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign4_Rect.Visibility = Windows.Visibility.Collapsed
                    Sign5_Rect.Visibility = Windows.Visibility.Collapsed
            End Select

        End Set
    End Property

    Public WriteOnly Property Set_Channel As Byte
        Set(ByVal value As Byte)

        End Set
    End Property

    ''' <summary>
    ''' Bits 0 to 3 map to RE1 to RE4, and a set bit paints the relay black. For example, 5 (binary
    ''' 0101) makes RE1 and RE3 black and RE2 and RE4 white. Bits 4 to 7 are ignored.
    ''' </summary>
    Public WriteOnly Property Set_Relays_Status As Byte
        Set(ByVal value As Byte)
            ' The shift-and-mask gives an Integer 0 or 1, which VB turns into False or True for
            ' the If; each call paints with a new SolidColorBrush.
            If (value >> 0) And &H1 Then
                RE1_Rect.Fill = New SolidColorBrush(Colors.Black)
            Else
                RE1_Rect.Fill = New SolidColorBrush(Colors.White)
            End If
            If (value >> 1) And &H1 Then
                RE2_Rect.Fill = New SolidColorBrush(Colors.Black)
            Else
                RE2_Rect.Fill = New SolidColorBrush(Colors.White)
            End If
            If (value >> 2) And &H1 Then
                RE3_Rect.Fill = New SolidColorBrush(Colors.Black)
            Else
                RE3_Rect.Fill = New SolidColorBrush(Colors.White)
            End If
            If (value >> 3) And &H1 Then
                RE4_Rect.Fill = New SolidColorBrush(Colors.Black)
            Else
                RE4_Rect.Fill = New SolidColorBrush(Colors.White)
            End If
        End Set

    End Property

    ''' <summary>
    ''' Input bits run in reverse and with the opposite colours to the relays: bit 7 drives IN1 and
    ''' bit 0 drives IN8, and a set bit paints white. For example, &amp;H81 (129) makes IN1 and IN8
    ''' white and the six others black. Clear passes 255, so every input starts white.
    ''' </summary>
    Public WriteOnly Property Set_Inputs_Status As Byte
        Set(ByVal value As Byte)
            ' Any exception while painting is swallowed, so a failure partway through leaves the
            ' rectangles already painted as they are and the rest unchanged.
            Try
                If (value >> 7) And &H1 Then
                    IN1_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN1_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 6) And &H1 Then
                    IN2_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN2_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 5) And &H1 Then
                    IN3_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN3_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 4) And &H1 Then
                    IN4_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN4_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 3) And &H1 Then
                    IN5_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN5_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 2) And &H1 Then
                    IN6_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN6_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 1) And &H1 Then
                    IN7_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN7_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
                If (value >> 0) And &H1 Then
                    IN8_Rect.Fill = New SolidColorBrush(Colors.White)
                Else
                    IN8_Rect.Fill = New SolidColorBrush(Colors.Black)
                End If
            Catch ex As Exception

            End Try

        End Set
    End Property

    Public WriteOnly Property Set_Analog_Input1_Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then
                AN1_Label.Visibility = Windows.Visibility.Visible
                AN1Value_Label.Visibility = Windows.Visibility.Visible
            Else
                AN1_Label.Visibility = Windows.Visibility.Visible
                AN1Value_Label.Visibility = Windows.Visibility.Visible
            End If
        End Set
    End Property

    Public WriteOnly Property Set_Analog_Input2_Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then
                AN2_Label.Visibility = Windows.Visibility.Visible
                AN2Value_Label.Visibility = Windows.Visibility.Visible
            Else
                AN2_Label.Visibility = Windows.Visibility.Visible
                AN2Value_Label.Visibility = Windows.Visibility.Visible
            End If
        End Set
    End Property

    ''' <summary>
    ''' Scales the raw reading by 10^precision. For example, value 1234 with precision 2 gives 1234
    ''' / 100 = 12.34, and the unit is appended after a space. The ^ and / operators yield a Double,
    ''' and CStr formats it with the current culture, so the decimal separator depends on the
    ''' machine. Clear passes (0, 0, ""), which gives "0 " with a trailing space.
    ''' </summary>
    Public Sub Set_Analog_Input1_Value(ByVal value As Int16, ByVal precision As Byte, ByVal unit As String)
        AN1Value_Label.Content = CStr(value / (10 ^ precision)) + " " + unit
    End Sub

    Public Sub Set_Analog_Input2_Value(ByVal value As Int16, ByVal precision As Byte, ByVal unit As String)
        AN2Value_Label.Content = CStr(value / (10 ^ precision)) + " " + unit
    End Sub

    ''' <summary>
    ''' Builds the text by hand instead of using a format string for the whole date. Time shows as
    ''' HH:MM, seconds go to their own label, and the date shows as DD-MM-YYYY.
    ''' </summary>
    Public Sub Set_DateTime(ByVal dtime As DateTime)
        Try
            Time_Label.Content = String.Format("{0:D2}", dtime.Hour) & ":" & String.Format("{0:D2}", dtime.Minute)
            ' D2 sets a minimum of two digits, so a four-digit year such as 2024 prints in full,
            ' while DateTime.MinValue (year 1) prints as "01".
            Date_Label.Content = String.Format("{0:D2}", dtime.Day) & "-" & String.Format("{0:D2}", dtime.Month) & "-" & String.Format("{0:D2}", dtime.Year)
            Seconds_Label.Content = String.Format("{0:D2}", dtime.Second)
            ' Exactly one weekday label ends up visible for each named DayOfWeek; the Case Else
            ' branch hides all seven for any value outside those names.
            Select Case (dtime.DayOfWeek())
                Case DayOfWeek.Monday
                    Mo_Label.Visibility = Windows.Visibility.Visible
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Hidden
                Case DayOfWeek.Tuesday
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Visible
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Hidden
                Case DayOfWeek.Wednesday
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Visible
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Hidden
                Case DayOfWeek.Thursday
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Visible
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Hidden
                Case DayOfWeek.Friday
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Visible
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Hidden
                Case DayOfWeek.Saturday
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Visible
                    Su_Label.Visibility = Windows.Visibility.Hidden
                Case DayOfWeek.Sunday
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Visible
                Case Else
                    Mo_Label.Visibility = Windows.Visibility.Hidden
                    Tu_Label.Visibility = Windows.Visibility.Hidden
                    We_Label.Visibility = Windows.Visibility.Hidden
                    Th_Label.Visibility = Windows.Visibility.Hidden
                    Fr_Label.Visibility = Windows.Visibility.Hidden
                    Sa_Label.Visibility = Windows.Visibility.Hidden
                    Su_Label.Visibility = Windows.Visibility.Hidden
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hides the antenna, weekday labels, the four symbols, the signal bars, the service labels and
    ''' the four CH labels. Relay and input fills, analog labels, credit, clock text and the
    ''' model-dependent rows are not touched.
    ''' </summary>
    Public Sub HideAll()
        Ant0.Visibility = Windows.Visibility.Hidden
        Ant1.Visibility = Windows.Visibility.Hidden
        Ant2.Visibility = Windows.Visibility.Hidden
        Ant3.Visibility = Windows.Visibility.Hidden
        Mo_Label.Visibility = Windows.Visibility.Hidden
        Tu_Label.Visibility = Windows.Visibility.Hidden
        We_Label.Visibility = Windows.Visibility.Hidden
        Th_Label.Visibility = Windows.Visibility.Hidden
        Fr_Label.Visibility = Windows.Visibility.Hidden
        Sa_Label.Visibility = Windows.Visibility.Hidden
        Su_Label.Visibility = Windows.Visibility.Hidden
        ALERT_image.Visibility = Windows.Visibility.Hidden
        WAIT_image.Visibility = Windows.Visibility.Hidden
        SMS_image.Visibility = Windows.Visibility.Hidden
        SIM_image.Visibility = Windows.Visibility.Hidden
        ' These bars are set to Hidden here, while Set_Signal uses Collapsed; whichever of the two
        ' runs last decides whether the bars keep their layout space.
        Sign5_Rect.Visibility = Windows.Visibility.Hidden
        Sign4_Rect.Visibility = Windows.Visibility.Hidden
        Sign3_Rect.Visibility = Windows.Visibility.Hidden
        Sign2_Rect.Visibility = Windows.Visibility.Hidden
        Sign1_Rect.Visibility = Windows.Visibility.Hidden
        Gsm_Label.Visibility = Windows.Visibility.Hidden
        Gprs_Label.Visibility = Windows.Visibility.Hidden
        CH0_Label.Visibility = Windows.Visibility.Hidden
        CH1_Label.Visibility = Windows.Visibility.Hidden
        CH2_Label.Visibility = Windows.Visibility.Hidden
        CH3_Label.Visibility = Windows.Visibility.Hidden
    End Sub

    ''' <summary>
    ''' The N2 specifier only formats numeric arguments; a String argument passes through unchanged,
    ''' so the caller must hand in the credit text already formatted.
    ''' </summary>
    Public Sub Set_Credit(ByVal enabled As Boolean, ByVal text As String)
        If enabled Then
            Credit_Label.Visibility = Windows.Visibility.Visible
            Credit_Label.Content = String.Format("{0:N2}", text)
        Else
            Credit_Label.Visibility = Windows.Visibility.Hidden
            Credit_Label.Content = ""
        End If
    End Sub

    ''' <summary>
    ''' Resets every group through its own public setter, so the reset state is always whatever
    ''' those setters produce for zero, False or empty input. Set_Credit runs last, so the credit
    ''' ends hidden and empty.
    ''' </summary>
    Public Sub Clear()
        Me.Set_Simbol_Sim_Visible = False
        Me.Set_Simbol_Sms_Visible = False
        Me.Set_Simbol_Wait_Visible = False
        Me.Set_Simbol_Alert_Visible = False
        ' Service 0 falls to Case Else and hides both service labels, and Signal 0 shows the
        ' antenna but collapses all bars.
        Me.Set_Service = 0
        Me.Set_Signal = 0
        Me.Set_Relays_Status = 0
        ' 255 sets every input bit, and Set_Inputs_Status paints a set bit white, so all eight
        ' input rectangles start white; the relays get 0 and start white as well.
        Me.Set_Inputs_Status = 255
        Me.Set_Analog_Input1_Visible = False
        Me.Set_Analog_Input2_Visible = False
        Me.Set_Analog_Input1_Value(0, 0, "")
        Me.Set_Analog_Input2_Value(0, 0, "")
        ' Nothing passed as a DateTime becomes DateTime.MinValue, 1 January 0001, a Monday. The
        ' panel therefore shows 00:00, 00 seconds, 01-01-01 and the Monday label, rather than a
        ' blank clock.
        Me.Set_DateTime(Nothing)
        Me.Set_Credit(False, "")


    End Sub

    ''' <summary>
    ''' HideAll must come before Clear. Clear then shows the antenna again through Set_Signal and
    ''' shows the Monday label through Set_DateTime, so after loading, those elements are visible
    ''' while the other elements HideAll touched stay hidden.
    ''' </summary>
    Private Sub Synoptic_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        HideAll()
        Clear()
        ' The CH labels are hidden again here, after Clear. Nothing shown here makes them visible,
        ' so they stay hidden after loading.
        CH0_Label.Visibility = Windows.Visibility.Hidden
        CH1_Label.Visibility = Windows.Visibility.Hidden
        CH2_Label.Visibility = Windows.Visibility.Hidden
        CH3_Label.Visibility = Windows.Visibility.Hidden
        ' The operator label is emptied on load and filled only by set_cops.
        Me.Operator.Content = ""
        Me.Credit_Label.Content = ""
    End Sub

    ''' <summary>
    ''' Shows the given string unchanged as the operator name; an empty string leaves the label
    ''' blank.
    ''' </summary>
    Public Sub set_cops(ByVal cops As String)
        Me.Operator.Content = cops
    End Sub

    ''' <summary>
    ''' Model 0 selects the smaller layout: it hides the RE3 and RE4 rows and the IN5 to IN8 rows
    ''' and shows "SMSB242". Any other value shows those rows and "SMSB482". The relay and input
    ''' setters still paint the hidden rectangles, so their fills are already correct if the larger
    ''' model is chosen later.
    ''' </summary>
    Public WriteOnly Property Set_Model As Integer
        Set(value As Integer)
            If value = 0 Then
                Me.RE3_Label.Visibility = Windows.Visibility.Hidden
                Me.RE3_Rect.Visibility = Windows.Visibility.Hidden
                Me.RE4_Label.Visibility = Windows.Visibility.Hidden
                Me.RE4_Rect.Visibility = Windows.Visibility.Hidden
                Me.IN5_Label.Visibility = Windows.Visibility.Hidden
                Me.IN5_Rect.Visibility = Windows.Visibility.Hidden
                Me.IN6_Label.Visibility = Windows.Visibility.Hidden
                Me.IN6_Rect.Visibility = Windows.Visibility.Hidden
                Me.IN7_Label.Visibility = Windows.Visibility.Hidden
                Me.IN7_Rect.Visibility = Windows.Visibility.Hidden
                Me.IN8_Label.Visibility = Windows.Visibility.Hidden
                Me.IN8_Rect.Visibility = Windows.Visibility.Hidden
                Me.label_model.Content = "SMSB242"
            Else
                Me.RE3_Label.Visibility = Windows.Visibility.Visible
                Me.RE3_Rect.Visibility = Windows.Visibility.Visible
                Me.RE4_Label.Visibility = Windows.Visibility.Visible
                Me.RE4_Rect.Visibility = Windows.Visibility.Visible
                Me.IN5_Label.Visibility = Windows.Visibility.Visible
                Me.IN5_Rect.Visibility = Windows.Visibility.Visible
                Me.IN6_Label.Visibility = Windows.Visibility.Visible
                Me.IN6_Rect.Visibility = Windows.Visibility.Visible
                Me.IN7_Label.Visibility = Windows.Visibility.Visible
                Me.IN7_Rect.Visibility = Windows.Visibility.Visible
                Me.IN8_Label.Visibility = Windows.Visibility.Visible
                Me.IN8_Rect.Visibility = Windows.Visibility.Visible
                Me.label_model.Content = "SMSB482"
            End If

            ' Forces a synchronous layout pass so the visibility changes above take effect before
            ' the setter returns.
            Me.UpdateLayout()
        End Set
    End Property

End Class
