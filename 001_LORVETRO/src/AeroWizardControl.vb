' Localizes the wizard control's button texts once, at construction, from the English name of the
' thread's current culture. The constructor tests that name against a fixed list of
' language-and-region names in order and writes the four texts of the first branch whose name it
' contains. Any culture not listed gets the English texts of the final branch.
Imports AeroWizard

<ToolboxBitmap("D:\Dokumente\TallaLia\Components\Munich\LORVETRO.MainLibrary.Munich\LORVETRO.MainLibrary.Munich\Aero\AeroWizardControl.png")>
Public Class AeroWizardControl
    Inherits WizardControl
    Public Sub New()
        ' EnglishName joins language and region, as in "German (Germany)", so each test below
        ' matches a single region; "German (Austria)" contains none of the listed names and falls
        ' through to English.
        Dim CultureName As String = System.Globalization.CultureInfo.CurrentCulture.EnglishName
        ' Contains is an ordinal, case-sensitive substring test, so each name must match the
        ' runtime's spelling exactly, accents included.
        If CultureName.Contains("English (United States)") Then
            ' In every branch the Back button gets only a tooltip, while Cancel, Finish and Next
            ' get visible captions.
            BackButtonToolTipText = "Backward"
            CancelButtonText = "Cancel"
            FinishButtonText = "Finish"
            NextButtonText = "Next"
        ElseIf CultureName.Contains("French (France)") Then
            BackButtonToolTipText = "Reculer"
            CancelButtonText = "Annuler"
            FinishButtonText = "Terminer"
            NextButtonText = "Suivant"

        ElseIf CultureName.Contains("Spanish (Spain, International Sort)") Then
            BackButtonToolTipText = "Hacia atras"
            CancelButtonText = "Cancelar"
            FinishButtonText = "Finalizar"
            NextButtonText = "Siguiente"

        ElseIf CultureName.Contains("German (Germany)") Then
            BackButtonToolTipText = "Zurück"
            CancelButtonText = "Abbrechen"
            FinishButtonText = "Beenden"
            NextButtonText = "Weiter"
        ElseIf CultureName.Contains("Turkish (Turkey)") Then
            BackButtonToolTipText = "Geri Git"
            CancelButtonText = "İptal"
            FinishButtonText = "Bitir"
            NextButtonText = "İleri"
        ElseIf CultureName.Contains("Italian (Italy)") Then
            BackButtonToolTipText = "Indietro"
            CancelButtonText = "Annulla"
            FinishButtonText = "Fine"
            NextButtonText = "Avanti"
        ElseIf CultureName.Contains("Bulgarian (Bulgaria)") Then
            BackButtonToolTipText = "назад"
            CancelButtonText = "Отмени"
            FinishButtonText = "Готово"
            NextButtonText = "Напред"
        ElseIf CultureName.Contains("Catalan (Catalan)") Then
            BackButtonToolTipText = "Enrere"
            CancelButtonText = "Cancel·la"
            FinishButtonText = "Finalitza"
            NextButtonText = "Segueix"
        ElseIf CultureName.Contains("Danish (Denmark)") Then
            BackButtonToolTipText = "Tilbage"
            CancelButtonText = "Annullér"
            FinishButtonText = "Afslut"
            NextButtonText = "Næste"
        ElseIf CultureName.Contains("Dutch (Netherlands)") Then
            BackButtonToolTipText = "Vorige"
            CancelButtonText = "Annuleren"
            FinishButtonText = "Voltooien"
            NextButtonText = "Volgende"
        ElseIf CultureName.Contains("Greek (Greece)") Then
            BackButtonToolTipText = "Προηγούμενο"
            CancelButtonText = "Άκυρο"
            FinishButtonText = "Τέλος"
            NextButtonText = "Επόμενο"
        ElseIf CultureName.Contains("Indonesian (Indonesia)") Then
            BackButtonToolTipText = "Kembali"
            CancelButtonText = "Batal"
            FinishButtonText = "Beres"
            NextButtonText = "Lanjut"
        ElseIf CultureName.Contains("Norwegian (Bokmål) (Norway)") Then
            BackButtonToolTipText = "Til bake"
            CancelButtonText = "Avbryt"
            FinishButtonText = "Fullfør"
            NextButtonText = "Neste"
        ElseIf CultureName.Contains("Portuguese (Brazil)") Then
            BackButtonToolTipText = "voltar"
            CancelButtonText = "Cancelar"
            FinishButtonText = "Concluir"
            NextButtonText = "Próximo"
        ElseIf CultureName.Contains("Russian (Russia)") Then
            BackButtonToolTipText = "Назад"
            CancelButtonText = "Отменить"
            FinishButtonText = "Готово"
            NextButtonText = "Далее"
        ElseIf CultureName.Contains("Slovak (Slovakia)") Then
            BackButtonToolTipText = "Späť"
            CancelButtonText = "Zrušiť"
            FinishButtonText = "Dokončiť"
            NextButtonText = "Ďalej"
        ElseIf CultureName.Contains("Slovenian (Slovenia)") Then
            BackButtonToolTipText = "Nizaj"
            CancelButtonText = "Prekliči"
            FinishButtonText = "Zaključi"
            NextButtonText = "Naprej"
        ElseIf CultureName.Contains("Polish (Poland)") Then
            BackButtonToolTipText = "Wstecz"
            CancelButtonText = "Anuluj"
            ' One letter of the Polish Finish caption is built from its code point with ChrW and
            ' joined to the rest, not written inline.
            FinishButtonText = "Zako" & ChrW(324) & "cz"
            NextButtonText = "Dalej"
        Else
            BackButtonToolTipText = "Backward"
            CancelButtonText = "Cancel"
            FinishButtonText = "Finish"
            NextButtonText = "Next"
        End If

    End Sub
End Class
