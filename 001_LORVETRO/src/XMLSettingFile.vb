' Keeps named settings as child elements of a root "settings" element in an XML file, with an
' optional "Detail" attribute on each. The constructor creates the file or loads it into the
' shared XmlDocument. Every other method finds the root at ChildNodes(1), so it assumes the XML
' declaration is node 0. Changes made by SetValue stay in memory until Save writes the document.
Imports System.IO
Imports System.Xml

Public Class XMLSettingFile

    Private FTX As XmlDocument

    Public Sub New(File As String)

        FTX = New XmlDocument

        If Not System.IO.File.Exists(File) Then
            Try
                Dim xmlnode As XmlDeclaration
                xmlnode = FTX.CreateXmlDeclaration("1.0", "UTF-8", Nothing)

                Dim root As XmlElement = FTX.CreateElement("settings")
                ' DocumentElement is still Nothing at this point, so the declaration goes first
                ' and the root becomes node 1, where the other methods look for it.
                FTX.InsertBefore(xmlnode, FTX.DocumentElement)
                FTX.AppendChild(root)
                FTX.Save(File)
            Catch ex As Exception
                Throw New Exception("LORVETRO WS Architecture cannot create XML Setting File.")
            End Try
            ' A newly created file needs no format check, so the constructor ends here.
            Exit Sub
        Else
            Try
                FTX.Load(File)

                ' A document whose second node is not an element makes this cast fail.
                Dim Root As XmlElement = DirectCast(FTX.ChildNodes(1), XmlElement)

                If Root.Name <> "settings" Then
                    ' This exception is raised inside the Try, so the Catch below replaces it with
                    ' the general loading message.
                    Throw New Exception("LORVETRO WS Architecture - Error while loading settings file: Incorrect File Format.")
                End If
            Catch ex As Exception
                Throw New Exception("LORVETRO WS Architecture - Error while loading settings file.")
            End Try
        End If
    End Sub

    Public Function GetValue(SettingName As String) As String
        Dim Root As XmlElement = DirectCast(FTX.ChildNodes(1), XmlElement)
        ' Only the first element with the given name is used, and a missing setting returns
        ' Nothing.
        For Each Ele As XmlElement In Root.ChildNodes
            If Ele.Name = SettingName Then
                Return Ele.InnerText
            End If
        Next
        Return Nothing
    End Function

    Public Function GetDetail(SettingName As String) As String
        Dim Root As XmlElement = DirectCast(FTX.ChildNodes(1), XmlElement)
        For Each Ele As XmlElement In Root.ChildNodes
            If Ele.Name = SettingName Then
                'Wert ermitteln
                Dim Exist As Boolean = False

                ' Every element with the given name is checked, and the first one that has a
                ' Detail attribute wins; otherwise the result is "".
                For Each AT As XmlNode In Ele.Attributes
                    If AT.Name = "Detail" Then Exist = True
                Next

                If Exist = True Then
                    Return Ele.GetAttribute("Detail")
                End If

            End If
        Next
        Return ""
    End Function

    Public Function SetValue(SettingName As String, Value As String, Optional Detail As String = "")
        Dim Root As XmlElement = DirectCast(FTX.ChildNodes(1), XmlElement)
        Dim Saved As Boolean = False

        ' Every element with the given name is updated, so duplicates all get the same value.
        For Each Ele As XmlElement In Root.ChildNodes
            If Ele.Name = SettingName Then
                Saved = True
                Ele.InnerText = Value
                ' An empty Detail removes any existing Detail attribute instead of storing an
                ' empty one.
                If Detail = "" Then
                    'Wert ermitteln
                    Dim Exist As Boolean = False

                    For Each AT As XmlNode In Ele.Attributes
                        If AT.Name = "Detail" Then Exist = True
                    Next
                    If Exist = True Then
                        Ele.Attributes.RemoveNamedItem("Detail")
                    End If
                Else
                    Ele.SetAttribute("Detail", Detail)
                End If
            End If
        Next

        ' A new element is appended only when no element with that name exists, and it gets a
        ' Detail attribute only if Detail is non-empty.
        If Not Saved Then
            Dim NewElement As XmlElement = FTX.CreateElement(SettingName)
            NewElement.InnerText = Value
            If Detail <> "" Then
                NewElement.SetAttribute("Detail", Detail)
            End If
            Root.AppendChild(NewElement)
        End If

        ' The result is always True, and nothing is written to disk until Save is called.
        Return True
    End Function

    Public Function ExistSetting(SettingName As String) As Boolean
        Dim Root As XmlElement = DirectCast(FTX.ChildNodes(1), XmlElement)
        Dim Exist As Boolean = False
        For Each Ele As XmlElement In Root.ChildNodes
            If Ele.Name = SettingName Then
                Exist = True
            End If
        Next
        Return Exist
    End Function

    Public Function Save(File As String)
        ' The document can be saved to any path, not only the one it was loaded from.
        FTX.Save(File)
        Return True
    End Function
End Class
