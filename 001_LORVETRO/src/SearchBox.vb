''' <summary>
''' A text box that shows SearchString as a dark gray placeholder when empty and unfocused. Focusing
''' clears the placeholder and switches to black text. Leaving restores the placeholder if nothing
''' was typed. Search is raised on every text change and on focus changes, and BeginSearch and
''' EndSearch bracket the focus.
''' </summary>
Public Class SearchBox
    Inherits ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Public Property SearchString As String = ""
    Public Property SearchWhileKeyPress As Boolean = True
    Public Event Search()
    Public Event BeginSearch()
    Public Event EndSearch()
    ''' <summary>
    ''' Tells real query text from the placeholder. With SearchString "Find", the text "Find" or ""
    ''' gives False, and "Fin" gives True.
    ''' </summary>
    Public ReadOnly Property IsSearchMode As Boolean
        Get
            If [Text] = "" Then
                Return False
            ElseIf Text = SearchString Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public Sub New()
        StateCommon.Content.Color1 = Color.DarkGray
        StateCommon.Content.Padding = New Padding(3, 3, 0, 3)

        Dim SearchGlyph As New ComponentFactory.Krypton.Toolkit.ButtonSpecAny With {
            .Image = My.Resources.search_glyph
        }
        ButtonSpecs.Add(SearchGlyph)

        AddHandler Me.Enter, AddressOf SearchBox_Enter
        AddHandler Me.Leave, AddressOf SearchBox_Leave
        AddHandler Me.TextChanged, AddressOf SearchBox_TextChanged

        ' Uses SearchString as it stands at construction, so setting it later does not change the
        ' text already shown.
        Text = SearchString

    End Sub

    Private Sub SearchBox_Enter(sender As Object, e As EventArgs)
        ' Clearing the placeholder fires TextChanged, which raises Search once, and the line below
        ' raises it again.
        If Text = SearchString Then Text = ""
        StateCommon.Content.Color1 = Color.Black
        RaiseEvent BeginSearch()
        RaiseEvent Search()
    End Sub

    ''' <summary>
    ''' If typed text remains, the text stays black and no event is raised.
    ''' </summary>
    Private Sub SearchBox_Leave(sender As Object, e As EventArgs)
        If Text = SearchString Then
            StateCommon.Content.Color1 = Color.DarkGray
            RaiseEvent EndSearch()
            RaiseEvent Search()
        ElseIf [Text] = "" Then
            Text = SearchString
            StateCommon.Content.Color1 = Color.DarkGray
            RaiseEvent EndSearch()
            RaiseEvent Search()
        End If
    End Sub

    Private Sub SearchBox_TextChanged(sender As Object, e As EventArgs)
        RaiseEvent Search()
    End Sub
End Class
