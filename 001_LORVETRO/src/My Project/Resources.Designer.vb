Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>Strongly typed access to the library's images in My Project/Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVETRO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Private Function GetBitmap(ByVal Name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(Name, Culture), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property _01Austria() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_01Austria")
            End Get
        End Property

        Friend ReadOnly Property _02Belgium() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_02Belgium")
            End Get
        End Property

        Friend ReadOnly Property _03Bulgaria() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_03Bulgaria")
            End Get
        End Property

        Friend ReadOnly Property _04Cyprus() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_04Cyprus")
            End Get
        End Property

        Friend ReadOnly Property _05CzechRepublic() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_05CzechRepublic")
            End Get
        End Property

        Friend ReadOnly Property _06Denmark() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_06Denmark")
            End Get
        End Property

        Friend ReadOnly Property _07Estonia() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_07Estonia")
            End Get
        End Property

        Friend ReadOnly Property _08EuropeanUnion() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_08EuropeanUnion")
            End Get
        End Property

        Friend ReadOnly Property _09Finland() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_09Finland")
            End Get
        End Property

        Friend ReadOnly Property _10France() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_10France")
            End Get
        End Property

        Friend ReadOnly Property _11Germany() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_11Germany")
            End Get
        End Property

        Friend ReadOnly Property _12Greece() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_12Greece")
            End Get
        End Property

        Friend ReadOnly Property _13Hungary() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_13Hungary")
            End Get
        End Property

        Friend ReadOnly Property _14Ireland() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_14Ireland")
            End Get
        End Property

        Friend ReadOnly Property _15Italy() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_15Italy")
            End Get
        End Property

        Friend ReadOnly Property _16Latvia() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_16Latvia")
            End Get
        End Property

        Friend ReadOnly Property _17Lithuania() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_17Lithuania")
            End Get
        End Property

        Friend ReadOnly Property _18Luxembourg() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_18Luxembourg")
            End Get
        End Property

        Friend ReadOnly Property _19Malta() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_19Malta")
            End Get
        End Property

        Friend ReadOnly Property _20Netherlands() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_20Netherlands")
            End Get
        End Property

        Friend ReadOnly Property _21Poland() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_21Poland")
            End Get
        End Property

        Friend ReadOnly Property _22Portugal() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_22Portugal")
            End Get
        End Property

        Friend ReadOnly Property _23Romania() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_23Romania")
            End Get
        End Property

        Friend ReadOnly Property _24Slovakia() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_24Slovakia")
            End Get
        End Property

        Friend ReadOnly Property _25Slovenia() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_25Slovenia")
            End Get
        End Property

        Friend ReadOnly Property _26Spain() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_26Spain")
            End Get
        End Property

        Friend ReadOnly Property _27Sweden() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_27Sweden")
            End Get
        End Property

        Friend ReadOnly Property _28UnitedKingdom() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("_28UnitedKingdom")
            End Get
        End Property

        Friend ReadOnly Property search_glyph() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("search_glyph")
            End Get
        End Property

        Friend ReadOnly Property PanelPoints() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("PanelPoints")
            End Get
        End Property
    End Module
End Namespace
