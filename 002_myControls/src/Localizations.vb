''' <summary>
''' The program's languages and their resource sets. No language is 0, the value the designer
''' writes for a language that is not set yet.
''' </summary>
Public Class Localizations

    Public Enum languages
        Deutsch = 1
        English = 2
        Francais = 3
        Italiano = 4
    End Enum

    Private Shared italianResources As System.Resources.ResourceManager

    ''' <summary>
    ''' Italian has no designer module, so its resource set is made here as the modules make
    ''' theirs. A value that is none of the four languages gives English.
    ''' </summary>
    Public Shared Function GetLanguage(ByVal lng As languages) As System.Resources.ResourceManager
        Select Case lng
            Case languages.Deutsch
                Return My.Language.de.ResourceManager
            Case languages.Francais
                Return My.Language.fr.ResourceManager
            Case languages.Italiano
                If italianResources Is Nothing Then
                    italianResources = New System.Resources.ResourceManager("myControls.it", GetType(Localizations).Assembly)
                End If
                Return italianResources
            Case Else
                Return My.Language.en.ResourceManager
        End Select
    End Function

End Class
