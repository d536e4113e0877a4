''' <summary>
''' The controls library's example: its eight settings pages in a myTabcontrol, as the program's
''' main window holds them, in the language and model named on the command line, for instance
''' "Italiano 0" (model 0 is the SMSB242, 1 the SMSB482).
''' </summary>
Module Example

    <STAThread>
    Sub Main(ByVal args As String())
        Dim lng As Localizations.languages = Localizations.languages.English
        Dim model As Integer = 1
        If args.Length > 0 Then [Enum].TryParse(args(0), True, lng)
        If args.Length > 1 Then Integer.TryParse(args(1), model)

        Application.EnableVisualStyles()
        Dim texts = Localizations.GetLanguage(lng)
        Dim tabs As New myTabcontrol With {.Dock = DockStyle.Fill}
        ' One tab a page, captioned as in the main window; the notifications tab holds two pages.
        Dim pages As Object()() = {
            New Object() {New PanelSimOptions},
            New Object() {New PanelUsers},
            New Object() {New PanelDigitalInputs With {.Model = model}},
            New Object() {New PanelAnalogInputs With {.Model = model}},
            New Object() {New PanelOutputs With {.Model = model}},
            New Object() {New PanelRing},
            New Object() {New PanelPeriodic With {.Dock = DockStyle.Fill}, New PanelPowerfail With {.Dock = DockStyle.Top}}}
        For i = 0 To pages.Length - 1
            Dim tab As New TabPage(texts.GetString("tpstr" & (i + 2)))
            For Each page In pages(i)
                page.Language = lng
                If page.Dock = DockStyle.None Then page.Dock = DockStyle.Fill
                tab.Controls.Add(page)
            Next
            tabs.TabPages.Add(tab)
        Next

        Dim window As New Form With {.Text = "myControls", .Size = New Size(920, 560)}
        window.Controls.Add(tabs)
        Application.Run(window)
    End Sub

End Module
