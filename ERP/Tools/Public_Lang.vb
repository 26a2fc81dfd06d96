Namespace Tools

    Public Module Public_Lang

        Public Enum Zen_Noe_Lang
            Farsi = 0
            English = 1
        End Enum

        ''' <summary>Switches the keyboard to an installed layout of the language, when there is one.</summary>
        Public Sub Mdl_Chang_Lang(ByVal Lang As Zen_Noe_Lang)
            Dim Code As String = If(Lang = Zen_Noe_Lang.Farsi, "fa", "en")
            For Each L As InputLanguage In InputLanguage.InstalledInputLanguages
                If L.Culture.TwoLetterISOLanguageName = Code Then
                    InputLanguage.CurrentInputLanguage = L
                    Exit Sub
                End If
            Next
        End Sub

    End Module

End Namespace
