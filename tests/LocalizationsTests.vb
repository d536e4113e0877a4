''' <summary>
''' Each of the four languages must give its own text for key mnstr08, and language value 0 must
''' give the English text.
''' </summary>
Public Class LocalizationsTests

    <Fact>
    Public Sub EachLanguageGivesItsOwnText()
        Dim all = {Localizations.languages.Deutsch, Localizations.languages.English, Localizations.languages.Francais, Localizations.languages.Italiano}
        Assert.Equal({"Sprache", "Language", "Langue", "Lingua"}, all.Select(Function(l) Localizations.GetLanguage(l).GetString("mnstr08")))
        Assert.Equal("Language", Localizations.GetLanguage(CType(0, Localizations.languages)).GetString("mnstr08"))
    End Sub

End Class
