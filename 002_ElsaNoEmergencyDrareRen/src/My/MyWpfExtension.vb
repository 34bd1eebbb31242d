Namespace My
    ''' <summary>My.Application of the WPF program: the running Application.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MyWpfExtension
        ''' <summary>
        ''' Casts the running application to this program's Application type. A running application
        ''' of another type throws InvalidCastException.
        ''' </summary>
        Friend ReadOnly Property Application() As Global.ElsaNo.Emergency.DrareRen.Application
            Get
                Return CType(Global.System.Windows.Application.Current, Global.ElsaNo.Emergency.DrareRen.Application)
            End Get
        End Property
    End Module
End Namespace
