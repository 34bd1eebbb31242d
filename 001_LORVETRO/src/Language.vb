''' <summary>
''' Loads a user-interface language from an XML file into categories of named text items, looks up
''' strings by category and item, and builds a Krypton drop-down menu for switching languages. The
''' constructor must run first, because it fills the metadata fields and Categories that GetBitmap
''' and GetValue read. AddLanguageDropDownButton fills a menu from the application's language list.
''' Choosing an entry goes through FTCIClick to HandleLanguageChange, which swaps the application's
''' CurrentLanguage, updates the button and raises LanguageChanged. Item and Category only hold the
''' parsed text.
''' </summary>
Public Class Language
    Public Class LanguageFile

        ''' <summary>
        ''' Filled from one semicolon-separated attribute; entries that hold nothing but '!'
        ''' characters are left out.
        ''' </summary>
        Public OSLanguages As List(Of String)
        ''' <summary>
        ''' Selects the flag bitmap in GetBitmap; only 0 to 27 map to an image.
        ''' </summary>
        Public IconIndex As Integer
        Public Author As String
        Public DisplayName As String
        Public FileName As String
        ''' <summary>
        ''' Kept in file order, and GetValue searches it front to back.
        ''' </summary>
        Public Categories As List(Of Category)

        Public WindowsFormsApplication As FTApplication

        Public Event LanguageChanged()

        Public Sub New(ByVal FileName As String, WindowsFormsApplication As FTApplication)
            Me.WindowsFormsApplication = WindowsFormsApplication
            Dim oDoc As New System.Xml.XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            oDoc.XmlResolver = Nothing
            oDoc.Load(FileName)
            ' The language element is taken as the first child of the document's second top-level
            ' node, which is usually the root after an XML declaration; other layouts throw or
            ' read the wrong node.
            Dim oLanguageNode As System.Xml.XmlNode = oDoc.ChildNodes(1).ChildNodes(0)
            Dim OSLanguage As String = ""
            Dim Language As String = ""
            For Each oAttribute As System.Xml.XmlAttribute In oLanguageNode.Attributes
                If oAttribute.Name = "" Then Author = oAttribute.InnerText
                If oAttribute.Name = "" Then DisplayName = oAttribute.InnerText
                If oAttribute.Name = "" Then Language = oAttribute.InnerText
                ' Convert.ToInt16 throws on text that is not a number or is outside the Int16
                ' range, which aborts the whole load.
                If oAttribute.Name = "MŠɭͯ" Then IconIndex = Convert.ToInt16(oAttribute.InnerText)
                If oAttribute.Name = "" Then OSLanguage = oAttribute.InnerText
            Next
            ' Files whose language attribute lacks the expected marker are rejected here, before
            ' any categories are parsed.
            If Language <> "2Ĭȱ" Then
                Throw New Exception("")
            End If
            OSLanguages = New List(Of String)()
            ' For example, "de;!;;en" keeps "de" and "en". A kept entry such as "!fr" keeps its
            ' '!', because Replace only affects the emptiness test.
            For Each _OSLanguage As String In OSLanguage.Split(";"c)
                If _OSLanguage.Replace("!", "") <> "" Then
                    OSLanguages.Add(_OSLanguage)
                End If
            Next
            Categories = New List(Of Category)()
            For Each node As System.Xml.XmlNode In oLanguageNode.ChildNodes
                Dim cat As New Category()
                ' Each category element must carry at least one attribute; its first attribute
                ' supplies the name. A child node with no attributes, such as an XML comment,
                ' throws here.
                cat.Name = node.Attributes(0).InnerText
                cat.Items = New List(Of Item)
                For Each node2 As System.Xml.XmlNode In node.ChildNodes
                    Dim Itm As New Item()
                    ' The item key is the element's tag name, and its value is all inner text,
                    ' including the text of any nested elements.
                    Itm.Name = node2.Name
                    Itm.Value = node2.InnerText
                    cat.Items.Add(Itm)
                Next
                Categories.Add(cat)
            Next
            Me.FileName = FileName
        End Sub
        ''' <summary>
        ''' Maps IconIndex to a flag resource, for example 10 returns the Germany image. Any other
        ''' index returns Nothing.
        ''' </summary>
        Public Function GetBitmap() As Bitmap
            If IconIndex = 0 Then
                Return My.Resources._01Austria
            ElseIf IconIndex = 1 Then
                Return My.Resources._02Belgium
            ElseIf IconIndex = 2 Then
                Return My.Resources._03Bulgaria
            ElseIf IconIndex = 3 Then
                Return My.Resources._04Cyprus
            ElseIf IconIndex = 4 Then
                Return My.Resources._05CzechRepublic
            ElseIf IconIndex = 5 Then
                Return My.Resources._06Denmark
            ElseIf IconIndex = 6 Then
                Return My.Resources._07Estonia
            ElseIf IconIndex = 7 Then
                Return My.Resources._08EuropeanUnion
            ElseIf IconIndex = 8 Then
                Return My.Resources._09Finland
            ElseIf IconIndex = 9 Then
                Return My.Resources._10France
            ElseIf IconIndex = 10 Then
                Return My.Resources._11Germany
            ElseIf IconIndex = 11 Then
                Return My.Resources._12Greece
            ElseIf IconIndex = 12 Then
                Return My.Resources._13Hungary
            ElseIf IconIndex = 13 Then
                Return My.Resources._14Ireland
            ElseIf IconIndex = 14 Then
                Return My.Resources._15Italy
            ElseIf IconIndex = 15 Then
                Return My.Resources._16Latvia
            ElseIf IconIndex = 16 Then
                Return My.Resources._17Lithuania
            ElseIf IconIndex = 17 Then
                Return My.Resources._18Luxembourg
            ElseIf IconIndex = 18 Then
                Return My.Resources._19Malta
            ElseIf IconIndex = 19 Then
                Return My.Resources._20Netherlands
            ElseIf IconIndex = 20 Then
                Return My.Resources._21Poland
            ElseIf IconIndex = 21 Then
                Return My.Resources._22Portugal
            ElseIf IconIndex = 22 Then
                Return My.Resources._23Romania
            ElseIf IconIndex = 23 Then
                Return My.Resources._24Slovakia
            ElseIf IconIndex = 24 Then
                Return My.Resources._25Slovenia
            ElseIf IconIndex = 25 Then
                Return My.Resources._26Spain
            ElseIf IconIndex = 26 Then
                Return My.Resources._27Sweden
            ElseIf IconIndex = 27 Then
                Return My.Resources._28UnitedKingdom
            End If
            Return Nothing
        End Function
        ''' <summary>
        ''' Shows the current language on the button and lists one menu entry for each loaded
        ''' language. Each entry's Tag holds the button, so the shared click handler knows which
        ''' button to update. Returns Nothing.
        ''' </summary>
        Public Function AddLanguageDropDownButton(ByVal DropDownButton As ComponentFactory.Krypton.Toolkit.KryptonDropButton)
            DropDownButton.Text = WindowsFormsApplication.CurrentLanguage.DisplayName
            DropDownButton.Values.Image = ImageFunctions.ResizeImage(WindowsFormsApplication.CurrentLanguage.GetBitmap, 16, 16)
            Dim LanguageMenu As New ComponentFactory.Krypton.Toolkit.KryptonContextMenu()
            Dim ItemCollection As New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems()
            For Each LanguageEntry As LanguageFile In WindowsFormsApplication.Languages
                Dim MenuItem As New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
                MenuItem.Image = ImageFunctions.ResizeImage(LanguageEntry.GetBitmap, 16, 16)
                MenuItem.Text = LanguageEntry.DisplayName
                MenuItem.Tag = DropDownButton
                AddHandler MenuItem.Click, AddressOf FTCIClick
                ItemCollection.Items.Add(MenuItem)
            Next
            LanguageMenu.Items.Add(ItemCollection)
            DropDownButton.KryptonContextMenu = LanguageMenu
            ' Turning off the splitter makes the whole button open the menu.
            DropDownButton.Splitter = False
            Return Nothing
        End Function

        ''' <summary>
        ''' Relies on implicit conversions, so the sender must be a KryptonContextMenuItem whose Tag
        ''' is the drop button set in AddLanguageDropDownButton.
        ''' </summary>
        Public Sub FTCIClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim ContextMenuItem As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem = sender
            Dim DropDownButton As ComponentFactory.Krypton.Toolkit.KryptonDropButton = ContextMenuItem.Tag
            HandleLanguageChange(ContextMenuItem, DropDownButton, WindowsFormsApplication)
        End Sub
        ''' <summary>
        ''' Lets outside code raise LanguageChanged, for example after changing CurrentLanguage
        ''' directly.
        ''' </summary>
        Public Function RaiseEventLanguageChanged()
            RaiseEvent LanguageChanged()
            Return Nothing
        End Function

        ''' <summary>
        ''' Matches the clicked text against DisplayName. If several languages share a name, each
        ''' match is applied in turn, the last one wins, and the event fires once per match. The
        ''' event is raised on this instance, the one that built the menu, not on the newly selected
        ''' language.
        ''' </summary>
        Public Function HandleLanguageChange(ByVal ContextMenuItem As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem, ByVal DropDownButton As ComponentFactory.Krypton.Toolkit.KryptonDropButton, WindowsFormsApplication As FTApplication)
            For Each LanguageEntry As Language.LanguageFile In WindowsFormsApplication.Languages
                If LanguageEntry.DisplayName = ContextMenuItem.Text Then
                    WindowsFormsApplication.CurrentLanguage = LanguageEntry
                    DropDownButton.Text = WindowsFormsApplication.CurrentLanguage.DisplayName
                    DropDownButton.Values.Image = ImageFunctions.ResizeImage(WindowsFormsApplication.CurrentLanguage.GetBitmap, 16, 16)
                    RaiseEvent LanguageChanged()
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Takes the first item with a matching name, searching categories in file order. A later
        ''' category with the same name is also searched if the earlier one lacks the item.
        ''' </summary>
        Public Function GetValue(ByVal Category As String, ByVal Item As String) As String
            For Each Cat As Language.Category In Categories
                If Cat.Name = Category Then
                    For Each Itm As Language.Item In Cat.Items
                        If Itm.Name = Item Then
                            Return Itm.Value
                        End If
                    Next
                End If
            Next
            ' A missing category or item returns this fixed marker string instead of Nothing, so
            ' callers always get text to show.
            Return ":Ļȼ̽о"
        End Function

    End Class

    ''' <summary>
    ''' Holds one text entry: Name is the element tag and Value its inner text.
    ''' </summary>
    Public Class Item
        Public Name As String
        Public Value As String
        Public Sub New()

        End Sub

    End Class
    ''' <summary>
    ''' Holds a named group of items in file order; the constructor assigns Items, which starts as
    ''' Nothing here.
    ''' </summary>
    Public Class Category
        Public Name As String
        Public Items As List(Of Item)
        Public Sub New()

        End Sub
    End Class
End Class
