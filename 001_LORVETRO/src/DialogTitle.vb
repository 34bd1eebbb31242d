' Makes a Krypton label into a dialog heading. The constructor sets every instance to the italic
' panel style, dark blue text and 12-point Segoe UI.
Imports System.Drawing

<Drawing.ToolboxBitmap("D:\Dokumente\TallaLia\Components\Munich\FT.MainLibrary.Munich\FT.MainLibrary.Munich\Controls\DialogTitle.png")>
Public Class DialogTitle
    Inherits ComponentFactory.Krypton.Toolkit.KryptonLabel
    Public Sub New()
        LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        StateNormal.ShortText.Color1 = Color.FromArgb(20, 28, 85)
        StateNormal.ShortText.Font = New Drawing.Font("Segoe UI", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
