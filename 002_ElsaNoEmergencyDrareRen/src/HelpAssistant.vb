''' <summary>
''' Public class with no members; it holds no state and defines no behaviour.
''' </summary>
Public Class HelpAssistant


End Class
