' Provides the main window for configuring an SMSB482 or SMSB242 device, either over a live USB
' link through a Device_SMSB482 instance or offline, with no device attached. Device events drive
' the interface: on connect the model is detected and a full EEPROM read starts, and when the read
' completes the image is unpacked into the settings panels. In the other direction,
' WriteIntoButler packs the panels back into an eeprom image, which is either written to the
' device or saved as a .bin file. The chosen language is kept in My.Settings.Lingua and applied to
' menus, labels and every panel. The window also cancels shell AutoPlay prompts while it is open.
Imports System.Runtime.InteropServices

Public Class Form1

    ''' <summary>
    ''' Stays Nothing until Form1_Load creates it, which is why the relay buttons check for Nothing
    ''' before calling it. Its events are bound through the Handles clauses below.
    ''' </summary>
    Private WithEvents Butler As Device_SMSB482

    ''' <summary>
    ''' Registered once when the field is initialised; RegisterWindowMessage returns 0 on failure,
    ''' and WndProc retries in that case.
    ''' </summary>
    Dim queryCancelAutoPlay As UInt32 = RegisterWindowMessage("QueryCancelAutoPlay")
    ''' <summary>
    ''' Value returned to the shell for the AutoPlay query. It stays 0, which does not cancel, until
    ''' Form1_Load sets it to 1, so AutoPlay is only suppressed after the form has finished loading.
    ''' </summary>
    Dim CancelAutoplay As IntPtr = New IntPtr(0)
    ''' <summary>
    ''' Resource set for the current language, assigned only by SetLanguage. Device event handlers
    ''' and the factory reset prompt read strings from it, so SetLanguage must run before any of
    ''' them.
    ''' </summary>
    Dim Rsxlng As System.Resources.ResourceManager

    <DllImport("user32.dll", CharSet:=CharSet.Auto, _
     SetLastError:=True)> Private Shared Function _
     RegisterWindowMessage(ByVal lpString As String) As UInteger
    End Function

    ''' <summary>
    ''' The default processing runs first and its Result is then overridden. This ensures the
    ''' registered AutoPlay query always receives CancelAutoplay as its answer.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        'If the registration of the window message failed, try again
        If queryCancelAutoPlay = 0 Then
            queryCancelAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
        End If
        ' The message id arrives as a signed Integer; converting it lets it be compared with the
        ' unsigned registered id.
        If Convert.ToUInt32(m.Msg) = queryCancelAutoPlay Then
            m.Result = CancelAutoplay
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the language is applied first so that Rsxlng is set before the device
    ''' object exists and can raise events that read strings from it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "SMSBxx2-Series v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        ' &HFF marks that no language has been saved yet. In that case the OS UI language picks
        ' one of the four supported languages, and any other language falls back to English; the
        ' choice is not saved here.
        If My.Settings.Lingua = &HFF Then
            Select Case My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName
                Case "en"
                    SetLanguage(myControls.Localizations.languages.English)
                Case "de"
                    SetLanguage(myControls.Localizations.languages.Deutsch)
                Case "it"
                    SetLanguage(myControls.Localizations.languages.Italiano)
                Case "fr"
                    SetLanguage(myControls.Localizations.languages.Francais)
                Case Else
                    SetLanguage(myControls.Localizations.languages.English)
            End Select
        Else
            SetLanguage(My.Settings.Lingua)
        End If

        'Impedisco al riproduzione automatica di supporti rimovibili
        CancelAutoplay = New IntPtr(1)

        DotNetBarTabcontrol1.SelectedIndex = 8
        ' Selecting each page from the last to the first means every tab has been shown once. The
        ' loop finishes with index 0, the first page, selected.
        For i = DotNetBarTabcontrol1.TabPages.Count - 1 To 0 Step -1
            DotNetBarTabcontrol1.SelectedIndex = i
        Next

        ' Start begins the device handling; from this point on the Butler_* handlers can fire.
        Butler = New Device_SMSB482
        Butler.Start()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Butler.Close is called once a second until it returns True, with the close cancelled while
    ''' waiting. Once Close succeeds the close is allowed to proceed. The wait runs on the UI
    ''' thread, so the window does not respond until Close succeeds.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Butler IsNot Nothing Then
            While Not Butler.Close
                e.Cancel = True
                Threading.Thread.Sleep(1000)
            End While
            e.Cancel = False
        End If
    End Sub


#Region "Language"


    ''' <summary>
    ''' Each language menu item follows the same three steps: store the choice, persist it with Save
    ''' so it overrides the &amp;HFF automatic choice on the next start, then apply it immediately.
    ''' </summary>
    Private Sub DeutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeutToolStripMenuItem.Click
        My.Settings.Lingua = myControls.Localizations.languages.Deutsch
        My.Settings.Save()
        SetLanguage(myControls.Localizations.languages.Deutsch)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        My.Settings.Lingua = myControls.Localizations.languages.English
        My.Settings.Save()
        SetLanguage(myControls.Localizations.languages.English)
    End Sub

    Private Sub FrançaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FrançaisToolStripMenuItem.Click
        My.Settings.Lingua = myControls.Localizations.languages.Francais
        My.Settings.Save()
        SetLanguage(myControls.Localizations.languages.Francais)
    End Sub

    Private Sub ItalianoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItalianoToolStripMenuItem.Click
        My.Settings.Lingua = myControls.Localizations.languages.Italiano
        My.Settings.Save()
        SetLanguage(myControls.Localizations.languages.Italiano)
    End Sub

    ''' <summary>
    ''' Checks exactly one language menu item for the four known values; any other value leaves the
    ''' check marks unchanged. It then loads the matching resource set and pushes the language down
    ''' to the child panels, which handle their own texts.
    ''' </summary>
    Public Sub SetLanguage(ByVal lng As myControls.Localizations.languages)

        Select Case lng
            Case myControls.Localizations.languages.Deutsch
                DeutToolStripMenuItem.Checked = True
                EnglishToolStripMenuItem.Checked = False
                FrançaisToolStripMenuItem.Checked = False
                ItalianoToolStripMenuItem.Checked = False
            Case myControls.Localizations.languages.English
                DeutToolStripMenuItem.Checked = False
                EnglishToolStripMenuItem.Checked = True
                FrançaisToolStripMenuItem.Checked = False
                ItalianoToolStripMenuItem.Checked = False
            Case myControls.Localizations.languages.Francais
                DeutToolStripMenuItem.Checked = False
                EnglishToolStripMenuItem.Checked = False
                FrançaisToolStripMenuItem.Checked = True
                ItalianoToolStripMenuItem.Checked = False
            Case myControls.Localizations.languages.Italiano
                DeutToolStripMenuItem.Checked = False
                EnglishToolStripMenuItem.Checked = False
                FrançaisToolStripMenuItem.Checked = False
                ItalianoToolStripMenuItem.Checked = True
        End Select

        ' Every GetString call below, and the ones in the device handlers, reads from this
        ' resource set until the next language change.
        Rsxlng = myControls.Localizations.GetLanguage(lng)

        FileToolStripMenuItem.Text = Rsxlng.GetString("mnstr01")
        CaricaDatiToolStripMenuItem.Text = Rsxlng.GetString("mnstr02")
        SalvaDatiToolStripMenuItem.Text = Rsxlng.GetString("mnstr03")
        EsciToolStripMenuItem.Text = Rsxlng.GetString("mnstr05")
        OpzioniToolStripMenuItem.Text = Rsxlng.GetString("mnstr06")
        LinguaToolStripMenuItem.Text = Rsxlng.GetString("mnstr08")
        AiutoToolStripMenuItem.Text = Rsxlng.GetString("mnstr09")
        ManualeToolStripMenuItem.Text = Rsxlng.GetString("mnstr10")
        QuickReferenceToolStripMenuItem.Text = Rsxlng.GetString("mnstr11")
        CercaAggiornamentiToolStripMenuItem.Text = Rsxlng.GetString("mnstr12")
        AboutToolStripMenuItem.Text = Rsxlng.GetString("mnstr13")

        ToolStripButton1.Text = Rsxlng.GetString("tsstr1")
        ToolStripButton2.Text = Rsxlng.GetString("tsstr2")
        ToolStripButton3.Text = Rsxlng.GetString("tsstr3")
        ToolStripButton4.Text = Rsxlng.GetString("tsstr4")

        Label1.Text = Rsxlng.GetString("syn01")
        ' Button2 to Button5 toggle relays 1 to 4 and share a single caption, so they all use the
        ' same resource key.
        Button1.Text = Rsxlng.GetString("syn02")
        Button2.Text = Rsxlng.GetString("syn03")
        Button3.Text = Rsxlng.GetString("syn03")
        Button4.Text = Rsxlng.GetString("syn03")
        Button5.Text = Rsxlng.GetString("syn03")

        TabPage1.Text = Rsxlng.GetString("tpstr1")
        TabPage2.Text = Rsxlng.GetString("tpstr2")
        TabPage3.Text = Rsxlng.GetString("tpstr3")
        TabPage4.Text = Rsxlng.GetString("tpstr4")
        TabPage5.Text = Rsxlng.GetString("tpstr5")
        TabPage6.Text = Rsxlng.GetString("tpstr6")
        TabPage7.Text = Rsxlng.GetString("tpstr7")
        TabPage8.Text = Rsxlng.GetString("tpstr8")

        ' The panels receive only the language value and translate their own controls.
        PanelSimOptions1.Language = lng
        PanelUsers1.Language = lng
        PanelDigitalInputs1.Language = lng
        PanelAnalogInputs1.Language = lng

        PanelOutputs1.Language = lng
        PanelRing1.Language = lng
        PanelPowerfail1.Language = lng
        PanelPeriodic1.Language = lng

    End Sub

#End Region

#Region "Butler Functions"

    ''' <summary>
    ''' A recognised model hides the front panel and shows the toolstrip. An unrecognised model
    ''' keeps the front panel visible and the toolstrip hidden, but the layout is still set up for
    ''' SMSB482.
    ''' </summary>
    Private Sub Butler_Connected(ByVal sender As Object, ByVal e As EventArgs) Handles Butler.Connected
        If Butler.DeviceModel = Device_SMSB482.Models.SMSB482 Then
            PanelloFronte.Visible = False
            ToolStrip1.Visible = True
            ImpostaModello(Modelli.SMSB482)
        ElseIf Butler.DeviceModel = Device_SMSB482.Models.SMSB242 Then
            PanelloFronte.Visible = False
            ToolStrip1.Visible = True
            ImpostaModello(Modelli.SMSB242)
        Else
            PanelloFronte.Visible = True
            ToolStrip1.Visible = False
            ImpostaModello(Modelli.SMSB482)
        End If
        ' While a device is connected, offline mode cannot be toggled. Controls stay disabled
        ' until Butler_ReadDataComplete re-enables them after the full read that is started below.
        OfflineToolStripMenuItem.Enabled = False
        frmenabled(False)
        StatusLabel1.Image = My.Resources.usb_connected_16
        StatusLabel1.Text = Rsxlng.GetString("systr7")
        Butler.ReadEepromFull()
        FactoryResetToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Offline mode keeps the current editing view visible after a disconnect; otherwise the window
    ''' returns to the front panel. The live status display is hidden and cleared in both cases.
    ''' </summary>
    Private Sub Butler_Disconnected(ByVal sender As Object, ByVal e As EventArgs) Handles Butler.Disconnected
        If OfflineToolStripMenuItem.Checked = False Then
            PanelloFronte.Visible = True
            ToolStrip1.Visible = False
        End If
        OfflineToolStripMenuItem.Enabled = True
        frmenabled(False)
        StatusLabel1.Image = My.Resources.usb_disconnected_16
        StatusLabel1.Text = Rsxlng.GetString("systr8")
        Synoptic1.HideAll()
        Synoptic1.Clear()
        FactoryResetToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Any progress value is rescaled to 0–100. ProgressMax is raised to at least 100, which also
    ''' rules out dividing by zero. For example, 30 of 60 becomes 30 of 100, which is 30%, while 150
    ''' of 300 stays as given and is 50%.
    ''' </summary>
    Private Sub Butler_ProgressChanged(ByVal sender As Object, ByVal e As Device_SMSB482.ProgressEventargs) Handles Butler.ProgressChanged
        Try
            StatusProgress1.Minimum = 0
            StatusProgress1.Maximum = 100
            If e.ProgressMax < StatusProgress1.Maximum Then e.ProgressMax = StatusProgress1.Maximum
            ' CInt rounds the percentage. If a value above ProgressMax gives more than 100,
            ' setting Value throws, the exception is swallowed, and the bar and label keep their
            ' old values.
            Dim perc As Integer = CInt((e.ProgressValue * 100) / e.ProgressMax)
            StatusProgress1.Value = perc
            StatusLabel2.Text = perc & "%"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Status updates are dropped while the synoptic view is not visible. Errors are swallowed, so
    ''' a failing field leaves the fields after it untouched until the next update.
    ''' </summary>
    Private Sub Butler_StatusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Butler.StatusChanged
        If Synoptic1 Is Nothing Then Exit Sub
        If Not Synoptic1.IsVisible Then Exit Sub
        Try

            Dim s = Butler.SystemStatus

            Synoptic1.Set_Channel = 0
            Synoptic1.Set_DateTime(s.DateTime)

            Synoptic1.Set_Inputs_Status = s.DigitalInputsStatus
            Synoptic1.Set_Relays_Status = s.RelaysStatus

            Synoptic1.Set_Simbol_Sim_Visible = s.SimStatus

            Synoptic1.Set_Service = s.ServiceStatus
            Synoptic1.Set_Signal = s.SignalStatus

            Synoptic1.Set_Simbol_Alert_Visible = s.AlertStatus

            Synoptic1.Set_Simbol_Sms_Visible = s.SmsStatus
            Synoptic1.Set_Simbol_Wait_Visible = False

            Synoptic1.Set_Analog_Input1_Value(s.Ch1_value, s.Ch1_precision, s.Ch1_Symbol)
            Synoptic1.Set_Analog_Input2_Value(s.Ch2_value, s.Ch2_precision, s.Ch2_Symbol)

            ' Credit is marked as shown only when the first SIM options byte from the panel is
            ' greater than zero. The credit value itself is passed in either case.
            Synoptic1.Set_Credit(PanelSimOptions1.GET_SIM_OPTIONS()(0) > 0, s.Credit)
            Synoptic1.set_cops(Butler.get_operator())

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables, as a group, the read and write buttons, the relay and clock buttons,
    ''' and the two calibration buttons. Their visibility is controlled separately in
    ''' AboutToolStripMenuItem_Click.
    ''' </summary>
    Public Sub frmenabled(ByVal b As Boolean)

        ToolStripButton3.Enabled = b
        ToolStripButton4.Enabled = b
        Button1.Enabled = b
        Button2.Enabled = b
        Button3.Enabled = b
        Button4.Enabled = b
        Button5.Enabled = b
        ToolStripButton5.Enabled = b
        ToolStripButton6.Enabled = b

    End Sub

    ''' <summary>
    ''' The panels are filled from the read image before tempeeprom keeps a reference to it.
    ''' Controls are re-enabled only at the end, which is how the read started on connect or from
    ''' ToolStripButton3 gives back control of the form.
    ''' </summary>
    Private Sub Butler_ReadDataComplete(ByVal sender As Object, ByVal e As Device_SMSB482.ReadDataEventargs) Handles Butler.ReadDataComplete
        ReadFrombutler(Butler.ReadBuffer)
        tempeeprom = Butler.ReadBuffer
        frmenabled(True)
    End Sub

    ''' <summary>
    ''' Builds a device image by assigning each panel's data to a fixed eeprom index. The indexes
    ''' must match ReadFrombutler exactly, so a change here needs the same change there. Indexes
    ''' that are not assigned here (5–12, 21, 38 and 56) keep whatever a new eeprom holds. The
    ''' password and the sender text are both converted with 64 as the length argument.
    ''' </summary>
    Private Function WriteIntoButler() As eeprom

        Dim result As New eeprom

        result(1) = PanelDigitalInputs1.GET_SETTINGS
        result(2) = PanelAnalogInputs1.GET_SETTINGS
        result(3) = PanelDigitalInputs1.GET_SETTINGS2

        ' ascii password
        result(4) = myControls.ByteConversion.AsciiToBytes(PanelUsers1.GET_PASSWORD, 64)

        result(13) = PanelUsers1.GET_USER1
        result(14) = PanelUsers1.GET_USER2
        result(15) = PanelUsers1.GET_USER3
        result(16) = PanelUsers1.GET_USER4
        result(17) = PanelUsers1.GET_USER5
        result(18) = PanelUsers1.GET_USER6
        result(19) = PanelUsers1.GET_USER7
        result(20) = PanelUsers1.GET_USER8

        result(22) = PanelDigitalInputs1.SMS_CLOSED(0)
        result(23) = PanelDigitalInputs1.SMS_CLOSED(1)
        result(24) = PanelDigitalInputs1.SMS_CLOSED(2)
        result(25) = PanelDigitalInputs1.SMS_CLOSED(3)
        result(26) = PanelDigitalInputs1.SMS_CLOSED(4)
        result(27) = PanelDigitalInputs1.SMS_CLOSED(5)
        result(28) = PanelDigitalInputs1.SMS_CLOSED(6)
        result(29) = PanelDigitalInputs1.SMS_CLOSED(7)

        result(30) = PanelDigitalInputs1.SMS_OPEN(0)
        result(31) = PanelDigitalInputs1.SMS_OPEN(1)
        result(32) = PanelDigitalInputs1.SMS_OPEN(2)
        result(33) = PanelDigitalInputs1.SMS_OPEN(3)
        result(34) = PanelDigitalInputs1.SMS_OPEN(4)
        result(35) = PanelDigitalInputs1.SMS_OPEN(5)
        result(36) = PanelDigitalInputs1.SMS_OPEN(6)
        result(37) = PanelDigitalInputs1.SMS_OPEN(7)

        result(39) = PanelAnalogInputs1.GET_INPUT1_SMS_HIGH
        result(40) = PanelAnalogInputs1.GET_INPUT1_SMS_LOW
        result(41) = PanelAnalogInputs1.GET_INPUT2_SMS_HIGH
        result(42) = PanelAnalogInputs1.GET_INPUT2_SMS_LOW

        result(43) = PanelOutputs1.GET_OUTPUT1_OPEN
        result(44) = PanelOutputs1.GET_OUTPUT1_CLOSE
        result(45) = PanelOutputs1.GET_OUTPUT2_OPEN
        result(46) = PanelOutputs1.GET_OUTPUT2_CLOSE
        result(47) = PanelOutputs1.GET_OUTPUT3_OPEN
        result(48) = PanelOutputs1.GET_OUTPUT3_CLOSE
        result(49) = PanelOutputs1.GET_OUTPUT4_OPEN
        result(50) = PanelOutputs1.GET_OUTPUT4_CLOSE

        result(51) = PanelOutputs1.GET_OUTPUTS_CMD_OFF
        result(52) = PanelOutputs1.GET_OUTPUTS_CMD_ON

        result(53) = PanelPowerfail1.GET_SETTINGS
        result(54) = PanelPowerfail1.GET_POWER_FAIL_SMS
        result(55) = PanelPowerfail1.GET_POWER_UP_SMS

        result(57) = PanelSimOptions1.GET_SIM_OPTIONS

        result(58) = PanelPeriodic1.GET_SETTINGS

        result(59) = myControls.ByteConversion.AsciiToBytes(PanelSimOptions1.GetSender, 64)

        result(60) = PanelRing1.GET_SETTINGS

        ' Ring users fill consecutive indexes starting at 61, one per entry returned by GET_USERS.
        ' The first user goes to 61 and the fifth to 65.
        Dim i = 0
        For Each u As Byte() In PanelRing1.GET_USERS
            result(i + 61) = u
            i += 1
        Next

        Return result

    End Function

    ''' <summary>
    ''' Unpacks an eeprom image into the panels using the same index map as WriteIntoButler. It is
    ''' used both for images read from the device and for images loaded from a file.
    ''' </summary>
    Private Sub ReadFrombutler(ByVal eep As eeprom)

        PanelDigitalInputs1.SET_SETTINGS(eep(1))
        PanelAnalogInputs1.SET_SETTINGS(eep(2))
        PanelDigitalInputs1.SET_SETTINGS2(eep(3))
        PanelUsers1.SET_PASSWORD(myControls.ByteConversion.BytesToAscii(eep(4)))
        PanelUsers1.SET_USER1(eep(13))
        PanelUsers1.SET_USER2(eep(14))
        PanelUsers1.SET_USER3(eep(15))
        PanelUsers1.SET_USER4(eep(16))
        PanelUsers1.SET_USER5(eep(17))
        PanelUsers1.SET_USER6(eep(18))
        PanelUsers1.SET_USER7(eep(19))
        PanelUsers1.SET_USER8(eep(20))

        PanelDigitalInputs1.SMS_CLOSED(0) = eep(22)
        PanelDigitalInputs1.SMS_CLOSED(1) = eep(23)
        PanelDigitalInputs1.SMS_CLOSED(2) = eep(24)
        PanelDigitalInputs1.SMS_CLOSED(3) = eep(25)
        PanelDigitalInputs1.SMS_CLOSED(4) = eep(26)
        PanelDigitalInputs1.SMS_CLOSED(5) = eep(27)
        PanelDigitalInputs1.SMS_CLOSED(6) = eep(28)
        PanelDigitalInputs1.SMS_CLOSED(7) = eep(29)
        PanelDigitalInputs1.SMS_OPEN(0) = eep(30)
        PanelDigitalInputs1.SMS_OPEN(1) = eep(31)
        PanelDigitalInputs1.SMS_OPEN(2) = eep(32)
        PanelDigitalInputs1.SMS_OPEN(3) = eep(33)
        PanelDigitalInputs1.SMS_OPEN(4) = eep(34)
        PanelDigitalInputs1.SMS_OPEN(5) = eep(35)
        PanelDigitalInputs1.SMS_OPEN(6) = eep(36)
        PanelDigitalInputs1.SMS_OPEN(7) = eep(37)

        PanelAnalogInputs1.SET_INPUT1_SMS_HIGH(eep(39))

        PanelAnalogInputs1.SET_INPUT1_SMS_LOW(eep(40))

        PanelAnalogInputs1.SET_INPUT2_SMS_HIGH(eep(41))

        PanelAnalogInputs1.SET_INPUT2_SMS_LOW(eep(42))

        PanelOutputs1.SET_OUTPUT1_OPEN(eep(43))
        PanelOutputs1.SET_OUTPUT1_CLOSE(eep(44))
        PanelOutputs1.SET_OUTPUT2_OPEN(eep(45))
        PanelOutputs1.SET_OUTPUT2_CLOSE(eep(46))
        PanelOutputs1.SET_OUTPUT3_OPEN(eep(47))
        PanelOutputs1.SET_OUTPUT3_CLOSE(eep(48))
        PanelOutputs1.SET_OUTPUT4_OPEN(eep(49))
        PanelOutputs1.SET_OUTPUT4_CLOSE(eep(50))

        PanelOutputs1.SET_OUTPUTS_CMD_OFF(eep(51))
        PanelOutputs1.SET_OUTPUTS_CMD_ON(eep(52))

        PanelPowerfail1.SET_SETTINGS(eep(53))
        PanelPowerfail1.SET_POWER_FAIL_SMS(eep(54))
        PanelPowerfail1.SET_POWER_UP_SMS(eep(55))

        PanelSimOptions1.SET_SIM_OPTION(eep(57))
        PanelPeriodic1.SET_SETTINGS(eep(58))

        PanelSimOptions1.GetSender = myControls.ByteConversion.BytesToAscii(eep(59))

        PanelRing1.SET_SETTINGS(eep(60))

        ' The ring list is cleared first so that users from an earlier image do not remain. Then
        ' exactly 300 indexes, from 61 to 360, are passed to SET_USER, whatever number of users
        ' was written. POPOLATE_USERS is called only after all of them have been set.
        PanelRing1.CLEAR_USERS()
        For i = 0 To 299
            PanelRing1.SET_USER(eep(61 + i))
        Next

        PanelRing1.POPOLATE_USERS()
    End Sub

    ''' <summary>
    ''' Asks the device to update its system clock; this button is enabled only after a successful
    ''' full read.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Butler.UpdateSystemClock()
    End Sub

#End Region

#Region "Toolstrip"

    ''' <summary>
    ''' Controls are disabled and the digital and analog inputs are validated before the image is
    ''' built, so the image that is written reflects the validated values. This handler does not
    ''' re-enable the controls.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        frmenabled(False)

        'Controllo che tutti i valori siano validi prima di trasferirli
        PanelDigitalInputs1.ValidateData()

        PanelAnalogInputs1.ValidateData()

        Butler.WriteBuffer = WriteIntoButler
        Butler.WriteEepromFull()
    End Sub

    ''' <summary>
    ''' Starts a new full read; Butler_ReadDataComplete refreshes the panels and re-enables the
    ''' controls when the read finishes.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        frmenabled(False)
        Butler.ReadEepromFull()
        ToolStripButton3.Enabled = False

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)
        PanelDigitalInputs1.ValidateData()
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs)
        Dim p As New System.Diagnostics.Process
        If Environment.Is64BitOperatingSystem Then
            p.StartInfo.FileName = My.Application.Info.DirectoryPath & "\usbdeview\usbdeview64.exe"
        Else
            p.StartInfo.FileName = My.Application.Info.DirectoryPath & "\usbdeview\usbdeview32.exe"
        End If
        p.Start()

    End Sub

#End Region

    ''' <summary>
    ''' Reference to the image most recently received in Butler_ReadDataComplete.
    ''' </summary>
    Dim tempeeprom As eeprom

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Button2 to Button5 toggle relays 1 to 4 in order; Button4 and Button5 are hidden for the
    ''' SMSB242 model.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Butler Is Nothing Then Exit Sub
        Butler.ToggleRelay(1)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Butler Is Nothing Then Exit Sub
        Butler.ToggleRelay(2)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Butler Is Nothing Then Exit Sub
        Butler.ToggleRelay(3)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Butler Is Nothing Then Exit Sub
        Butler.ToggleRelay(4)
    End Sub

    ''' <summary>
    ''' The factory reset is sent only on Yes; No and Cancel both do nothing.
    ''' </summary>
    Private Sub FactoryResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FactoryResetToolStripMenuItem.Click
        If MsgBox(Rsxlng.GetString("systr9"), MsgBoxStyle.YesNoCancel, Rsxlng.GetString("systr6")) = MsgBoxResult.Yes Then
            Butler.FactoryReset()
        End If
    End Sub

    ''' <summary>
    ''' Handles the older Closing event, which is separate from FormClosing; it asks the device
    ''' object to close if one was created.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Butler Is Nothing Then Exit Sub
        Butler.Close()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)
        Butler.WriteP1_usb()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)
        Butler.WriteP2_usb()
    End Sub

    ''' <summary>
    ''' Inserting at row 0 keeps the newest debug line at the top, stamped with the local time of
    ''' arrival.
    ''' </summary>
    Private Sub Butler_DebugReceived(sender As Object, e As Device_SMSB482.DebugEventargs) Handles Butler.DebugReceived
        DataGridView1.Rows.Insert(0, Now.ToLongTimeString, e.DebugText)
    End Sub

#Region "Menu Functions"

    ''' <summary>
    ''' Shared by the menu item and ToolStripButton2. It saves the image built from the current
    ''' panel contents, so no device is needed, and any file error is shown in a message box.
    ''' </summary>
    Private Sub SalvaDatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaDatiToolStripMenuItem.Click, ToolStripButton2.Click
        Try

            Using SaveFileDialog1 As New SaveFileDialog
                SaveFileDialog1.Filter = "Binary File (*.bin)|*.bin"
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The False argument overwrites an existing file instead of appending to it.
                    My.Computer.FileSystem.WriteAllBytes(SaveFileDialog1.FileName, WriteIntoButler.bytes, False)
                End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ERROR!")
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the menu item and ToolStripButton1. A loaded file only fills the panels; nothing
    ''' is sent to the device until a write is started.
    ''' </summary>
    Private Sub CaricaDatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricaDatiToolStripMenuItem.Click, ToolStripButton1.Click
        Try

            Using OpenFileDialog1 As New OpenFileDialog
                OpenFileDialog1.Filter = "Binary File (*.bin)|*.bin"
                If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                    Dim newFile() As Byte = My.Computer.FileSystem.ReadAllBytes(OpenFileDialog1.FileName)
                    ' Only files of exactly &H8000 (32768) bytes are accepted; a file of any other
                    ' length is ignored without a message.
                    If newFile.Length = &H8000 Then
                        Dim eep = New eeprom
                        eep.bytes = newFile
                        ReadFrombutler(eep)
                    End If
                End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ERROR!")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the device object first and then the form, which runs the closing handlers as well.
    ''' </summary>
    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        Butler.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holding Ctrl and Shift opens a login instead of the About box. Only a password that matches
    ''' the literal shows the two calibration buttons; a wrong password or a cancelled dialog hides
    ''' them again.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        If My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown Then
            'Richiamo il form di login
            Using login As New LoginForm1
                login.UsernameTextBox.ReadOnly = True
                login.UsernameTextBox.Text = "Admin"
                login.PasswordTextBox.Select()
                If login.ShowDialog(Me) = DialogResult.OK Then
                    If login.PasswordTextBox.Text = "1234" Then
                        Console.Beep()
                        ToolStripButton5.Visible = True
                        ToolStripButton6.Visible = True
                    Else
                        ToolStripButton5.Visible = False
                        ToolStripButton6.Visible = False
                    End If
                Else
                    ToolStripButton5.Visible = False
                    ToolStripButton6.Visible = False
                End If
            End Using
        Else
            Using about As New AboutBox1
                about.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Uses late binding on sender to switch the border colour: orange while a button is enabled
    ''' and gray while it is disabled.
    ''' </summary>
    Private Sub Buttons_EnabledChanged(sender As Object, e As EventArgs) Handles Button1.EnabledChanged, Button2.EnabledChanged, Button3.EnabledChanged, Button4.EnabledChanged, Button5.EnabledChanged
        If sender.Enabled Then
            sender.FlatAppearance.BorderColor = Color.FromArgb(242, 146, 33)
        Else
            sender.FlatAppearance.BorderColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Calibration commands for analog channels 1 and 2, available only after the login in
    ''' AboutToolStripMenuItem_Click.
    ''' </summary>
    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Butler.calibratech1()
    End Sub
    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Butler.calibratech2()
    End Sub

    Private Sub CercaAggiornamentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CercaAggiornamentiToolStripMenuItem.Click

    End Sub



    ''' <summary>
    ''' Opens the PDF with the default handler if it exists next to the executable; a missing file
    ''' or a failure to start the handler does nothing.
    ''' </summary>
    Private Sub QuickReferenceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuickReferenceToolStripMenuItem.Click
        Dim s As String = My.Application.Info.DirectoryPath & "\QR_SMSB(242)482_V2_v100.pdf"
        If My.Computer.FileSystem.FileExists(s) Then
            Try
                System.Diagnostics.Process.Start(s)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The manual is chosen from the saved setting, not from the language currently shown. If the
    ''' setting is still &amp;HFF, the Case Else branch opens the English manual even when another
    ''' language was detected automatically.
    ''' </summary>
    Private Sub ManualeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualeToolStripMenuItem.Click
        Dim s As String
        Select Case CType(My.Settings.Lingua, myControls.Localizations.languages)
            Case myControls.Localizations.languages.Deutsch
                s = My.Application.Info.DirectoryPath & "\M_SMSB(242)482_V2_v100_de.pdf"
            Case myControls.Localizations.languages.English
                s = My.Application.Info.DirectoryPath & "\M_SMSB(242)482_V2_v100_en.pdf"
            Case myControls.Localizations.languages.Francais
                s = My.Application.Info.DirectoryPath & "\M_SMSB(242)482_V2_v100_fr.pdf"
            Case myControls.Localizations.languages.Italiano
                s = My.Application.Info.DirectoryPath & "\M_SMSB(242)482_V2_v100_it.pdf"
            Case Else
                s = My.Application.Info.DirectoryPath & "\M_SMSB(242)482_V2_v100_en.pdf"
        End Select

        If My.Computer.FileSystem.FileExists(s) Then
            Try
                System.Diagnostics.Process.Start(s)
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region

#Region "Offline"


    ''' <summary>
    ''' Applies the model to the synoptic view and the panels, and enables loading and saving data.
    ''' Layout is suspended while this happens and the form is redrawn at the end.
    ''' </summary>
    Private Sub ImpostaModello(ByVal modello As Modelli)
        Me.SuspendLayout()
        Synoptic1.Set_Model = modello
        PanelDigitalInputs1.Model = modello
        PanelOutputs1.Model = modello
        CaricaDatiToolStripMenuItem.Enabled = True
        SalvaDatiToolStripMenuItem.Enabled = True
        PanelAnalogInputs1.Model = modello
        ' The SMSB242 model hides Button4 and Button5, which toggle relays 3 and 4, together with
        ' Label4 and Label5.
        If modello = Modelli.SMSB242 Then
            Label4.Visible = False
            Label5.Visible = False
            Button4.Visible = False
            Button5.Visible = False
        Else
            Label4.Visible = True
            Label5.Visible = True
            Button4.Visible = True
            Button5.Visible = True
        End If
        Me.ResumeLayout()
        Me.Update()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' In offline mode these links choose the model by hand. They do the same as a connect without
    ''' starting a device read, and the panels can then be filled from a file.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        PanelloFronte.Visible = False
        ToolStrip1.Visible = True
        ImpostaModello(Modelli.SMSB482)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        PanelloFronte.Visible = False
        ToolStrip1.Visible = True
        ImpostaModello(Modelli.SMSB242)
    End Sub

    ''' <summary>
    ''' Toggling offline mode returns to the front panel. The model links are shown only while
    ''' offline mode is checked.
    ''' </summary>
    Private Sub OfflineToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles OfflineToolStripMenuItem.CheckedChanged
        LinkLabel1.Visible = OfflineToolStripMenuItem.Checked
        LinkLabel2.Visible = OfflineToolStripMenuItem.Checked
        PanelloFronte.Visible = True
        ToolStrip1.Visible = False
    End Sub

#End Region

    ''' <summary>
    ''' Layouts the form can be set to; an unrecognised connected model is also handled with the
    ''' SMSB482 layout.
    ''' </summary>
    Public Enum Modelli
        SMSB242
        SMSB482
    End Enum

End Class
