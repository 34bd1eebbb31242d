' Stand-in for Telerik's WPF controls (Telerik.Windows.Controls), which no registry here serves: a busy
' indicator that is a plain ContentControl, and the theme setting the launcher makes.
<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls")>

Namespace Telerik.Windows.Controls

    Public Class RadBusyIndicator
        Inherits System.Windows.Controls.ContentControl
        Public Property IsBusy As Boolean
        Public Property BusyContent As Object
        Public Property IsIndeterminate As Boolean
        Public Property ProgressValue As Double
    End Class

    Public Class Theme
    End Class

    Public Class Windows7Theme
        Inherits Theme
    End Class

    Public Class StyleManager
        Public Shared Property ApplicationTheme As Theme
    End Class

End Namespace
