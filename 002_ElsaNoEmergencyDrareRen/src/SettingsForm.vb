' Shows and edits game settings kept in two XML files in the folder held by
' My.Settings.LastEM4Path: eu_em4.xml stores each setting in the value attribute of a keyed node,
' and options.xml stores it as the node's inner text. The Load handler reads both files into the
' controls and only then clears IsLoading, so the change handlers mark a setting as changed only
' after the user edits it. The save button writes back just the changed settings, saves each file
' only if one of its settings changed, and closes the form unless a save failed. Option Compare
' Text makes the key and name comparisons case-insensitive.
Option Compare Text
Public Class SettingsForm

    ''' <summary>
    ''' Stays True while SettingsForm_Load fills the controls, so the selections that Load makes do
    ''' not count as user changes.
    ''' </summary>
    Private IsLoading As Boolean = True
    ''' <summary>
    ''' One flag per setting, set by the matching control's change handler. The save button rewrites
    ''' a node only if its flag is set.
    ''' </summary>
    Private ChangedResolution As Boolean = False
    Private ChangedMusic As Boolean = False
    Private ChangedShadow As Boolean = False
    Private ChangedRenderDistance As Boolean = False
    Private ChangedDetailThreshold As Boolean = False
    Private ChangedWeather As Boolean = False
    Private ChangedGameSpeed As Boolean = False

    ''' <summary>
    ''' Closes without writing anything, so any changes flagged so far are dropped.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the flagged settings back into both files. The two saves have separate Try blocks, so
    ''' a failure in the first still lets the second run, and the form stays open if either one
    ''' fails.
    ''' </summary>
    Private Sub KryptonButton2_Click(sender As Object, e As EventArgs) Handles KryptonButton2.Click
        Dim NoError As Boolean = True
        Dim path As String = My.Settings.LastEM4Path & "\eu_em4.xml"

        If IO.File.Exists(My.Settings.LastEM4Path & "\eu_em4.xml") = True Then
            path = My.Settings.LastEM4Path & "\eu_em4.xml"
        End If

        ' Load throws if the file is missing or malformed, and this step has no Try around it,
        ' unlike the saves below.
        Dim xm As Xml.XmlDocument = New Xml.XmlDocument()
        xm.Load(path)
        ' Walks the children of the second top-level node, the same node that SettingsForm_Load
        ' reads. Every child must carry a key attribute.
        For Each xn As Xml.XmlNode In xm.ChildNodes(1).ChildNodes
            If xn.Attributes.GetNamedItem("key").Value = "width" Then
                If ChangedResolution = True Then
                    ' The combo items have the form width "y" height. For "1024y768", IndexOf("y")
                    ' is 4, so this writes "1024" and the height branch writes "768".
                    xn.Attributes.GetNamedItem("value").Value = Me.KryptonComboBox1.SelectedItem.ToString.Substring(0, Me.KryptonComboBox1.SelectedItem.ToString.IndexOf("y"))
                End If
            ElseIf xn.Attributes.GetNamedItem("key").Value = "height" Then
                If ChangedResolution = True Then
                    xn.Attributes.GetNamedItem("value").Value = Me.KryptonComboBox1.SelectedItem.ToString.Substring(Me.KryptonComboBox1.SelectedItem.ToString.IndexOf("y") + 1)
                End If
            ElseIf xn.Attributes.GetNamedItem("key").Value = "volume" Then
                If ChangedMusic = True Then
                    ' Track bar steps are tenths of full volume. The top step is written as "1.0"
                    ' because the division path would give 10 / 10 = 1 and write "1".
                    If Me.KryptonTrackBar1.Value = 10 Then
                        xn.Attributes.GetNamedItem("value").Value = "1.0"
                    Else
                        ' For example, a value of 7 gives 0.7, written as "0.7". The "-" to "/"
                        ' replacement undoes the "/" to "-" replacement that Load makes before
                        ' parsing.
                        xn.Attributes.GetNamedItem("value").Value = Convert.ToDecimal((Me.KryptonTrackBar1.Value / 10)).ToString.Replace("-", "/")
                    End If
                End If
            ElseIf xn.Attributes.GetNamedItem("key").Value = "shadow" Then
                If ChangedShadow = True Then
                    ' A checked box writes "1", and SettingsForm_Load reads only "1" as shadows
                    ' on.
                    If Me.KryptonCheckBox1.Checked = True Then
                        xn.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xn.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
            End If
        Next
        Try
            ' The file is written only if at least one of its three settings was flagged, so an
            ' unchanged file is left alone.
            If ChangedResolution = True Or ChangedMusic = True Or ChangedShadow = True Then
                xm.Save(path)
            End If
        Catch ex As Exception
            System.Windows.MessageBox.Show("Einzel- bzw. Mehrspielermodus konnte nicht gespeichert werden.", "Fehler", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Error)
            NoError = False
        End Try

        ' No existence check is made for this file, so Load throws if it is absent.
        Dim options As String = My.Settings.LastEM4Path & "\options.xml"

        Dim xm2 As Xml.XmlDocument = New Xml.XmlDocument()
        xm2.Load(options)
        ' Here the first top-level node is walked, and children named root are skipped before
        ' their key attribute is read.
        For Each xn As Xml.XmlNode In xm2.ChildNodes(0).ChildNodes
            If xn.Name <> "root" Then
                If xn.Attributes.GetNamedItem("key").Value = "render_distance" Then
                    If ChangedRenderDistance = True Then
                        ' Combo indexes 0 to 4 map to distances 800, 500, 400, 260 and 200.
                        ' SettingsForm_Load uses the same table in reverse.
                        If Me.KryptonComboBox2.SelectedIndex = 0 Then
                            xn.InnerText = "800.0"
                        ElseIf Me.KryptonComboBox2.SelectedIndex = 1 Then
                            xn.InnerText = "500.0"
                        ElseIf Me.KryptonComboBox2.SelectedIndex = 2 Then
                            xn.InnerText = "400.0"
                        ElseIf Me.KryptonComboBox2.SelectedIndex = 3 Then
                            xn.InnerText = "260.0"
                        ElseIf Me.KryptonComboBox2.SelectedIndex = 4 Then
                            xn.InnerText = "200.0"
                        End If
                    End If
                ElseIf xn.Attributes.GetNamedItem("key").Value = "detail_threshold" Then
                    If ChangedDetailThreshold = True Then
                        ' Index 4 writes 500. When reading, Load sends every value outside 900,
                        ' 550, 450 and 300 to index 4, so 500 comes back as index 4.
                        If Me.KryptonComboBox3.SelectedIndex = 0 Then
                            xn.InnerText = "900.0"
                        ElseIf Me.KryptonComboBox3.SelectedIndex = 1 Then
                            xn.InnerText = "550.0"
                        ElseIf Me.KryptonComboBox3.SelectedIndex = 2 Then
                            xn.InnerText = "450.0"
                        ElseIf Me.KryptonComboBox3.SelectedIndex = 3 Then
                            xn.InnerText = "300.0"
                        ElseIf Me.KryptonComboBox3.SelectedIndex = 4 Then
                            xn.InnerText = "500.0"
                        End If
                    End If
                ElseIf xn.Attributes.GetNamedItem("key").Value = "weather" Then
                    If ChangedWeather = True Then
                        ' The stored flag is the inverse of the check box: checked writes "0" and
                        ' unchecked writes "1", matching how Load reads it.
                        If Me.KryptonCheckBox2.Checked = True Then
                            xn.InnerText = "0"
                        Else
                            xn.InnerText = "1"
                        End If
                    End If
                ElseIf xn.Attributes.GetNamedItem("key").Value = "animation_speed" Then
                    If ChangedGameSpeed = True Then
                        ' Index 0 writes 20, index 1 writes 15, and any other index writes 1.25.
                        ' Load reads 1.25 back as 1, which falls into its index 2 branch.
                        If Me.KryptonComboBox4.SelectedIndex = 0 Then
                            xn.InnerText = "20"
                        ElseIf Me.KryptonComboBox4.SelectedIndex = 1 Then
                            xn.InnerText = "15"
                        Else
                            xn.InnerText = "1.25"
                        End If
                    End If
                End If
            End If
        Next
        Try
            ' The same rule as for eu_em4.xml applies: this file is saved only if one of its four
            ' settings changed.
            If ChangedRenderDistance = True Or ChangedDetailThreshold = True Or ChangedWeather = True Or ChangedGameSpeed = True Then
                xm2.Save(options)
            End If
        Catch ex As Exception
            System.Windows.MessageBox.Show("Einzel- bzw. Mehrspielermodus konnte nicht gespeichert werden.", "Fehler", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Error)
            NoError = False
        End Try

        ' After a failed save the form stays open, so the user can try again or close it with the
        ' other button.
        If NoError = False Then
            Exit Sub
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from both files. If a key is absent, the defaults below are used.
    ''' IsLoading is cleared only at the end.
    ''' </summary>
    Private Sub SettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim path As String = My.Settings.LastEM4Path & "\eu_em4.xml"

        If IO.File.Exists(My.Settings.LastEM4Path & "\eu_em4.xml") = True Then
            path = My.Settings.LastEM4Path & "\eu_em4.xml"
        End If

        Dim xm As Xml.XmlDocument = New Xml.XmlDocument()
        xm.Load(path)

        ' Fallbacks used when eu_em4.xml has no width, height, volume or shadow node.
        Dim resW As Integer = 1024
        Dim resH As Integer = 768
        Dim music As Decimal = 1
        Dim shadow As Boolean = False

        For Each xn As Xml.XmlNode In xm.ChildNodes(1).ChildNodes
            If xn.Attributes.GetNamedItem("key").Value = "width" Then
                resW = CInt(xn.Attributes.GetNamedItem("value").Value)
            ElseIf xn.Attributes.GetNamedItem("key").Value = "height" Then
                resH = CInt(xn.Attributes.GetNamedItem("value").Value)
            ElseIf xn.Attributes.GetNamedItem("key").Value = "volume" Then
                ' The stored fraction is scaled to track bar steps. For example, "0.7" gives 7 and
                ' "1.0" gives 10.
                music = Math.Round(Convert.ToDecimal(xn.Attributes.GetNamedItem("value").Value.Replace("/", "-")) * 10)
            ElseIf xn.Attributes.GetNamedItem("key").Value = "shadow" Then
                If xn.Attributes.GetNamedItem("value").Value = "1" Then
                    shadow = True
                End If
            End If
        Next

        ' The combo item text is rebuilt as width "y" height. A pair that is not in the list
        ' selects index 1 instead.
        If Me.KryptonComboBox1.Items.Contains(resW.ToString & "y" & resH.ToString) = True Then
            Me.KryptonComboBox1.SelectedItem = resW.ToString & "y" & resH.ToString
        Else
            Me.KryptonComboBox1.SelectedIndex = 1
        End If

        Me.KryptonCheckBox1.Checked = shadow

        ' A volume that scales outside the track bar's range makes this assignment throw.
        Me.KryptonTrackBar1.Value = Convert.ToInt32(music)

        Dim path2 As String = My.Settings.LastEM4Path & "\options.xml"

        Dim xm2 As Xml.XmlDocument = New Xml.XmlDocument()
        xm2.Load(path2)

        ' Fallbacks for options.xml. A missing weather node leaves the weather box checked.
        Dim renderDistance As Integer = 260
        Dim detailThreshold As Integer = 300
        Dim weather As Boolean = True
        Dim gameSpeed As Integer = 15

        For Each xn As Xml.XmlNode In xm2.ChildNodes(0).ChildNodes
            If xn.Name <> "root" Then
                If xn.Attributes.GetNamedItem("key").Value = "render_distance" Then
                    ' Val reads the leading number of the inner text, so "260.0" gives 260. CInt
                    ' then rounds away any fraction.
                    renderDistance = CInt(Val(xn.InnerText))
                ElseIf xn.Attributes.GetNamedItem("key").Value = "detail_threshold" Then
                    detailThreshold = CInt(Val(xn.InnerText))
                ElseIf xn.Attributes.GetNamedItem("key").Value = "weather" Then
                    ' Only the text "1" clears the weather box. Any other text leaves it checked.
                    If xn.InnerText = "1" Then
                        weather = False
                    End If
                ElseIf xn.Attributes.GetNamedItem("key").Value = "animation_speed" Then
                    ' "1.25" becomes 1 here, so only 20 and 15 select their own entries and
                    ' everything else selects index 2.
                    gameSpeed = CInt(Val(xn.InnerText))
                End If
            End If
        Next

        ' Any distance outside the four listed values, including 200, selects index 4.
        If renderDistance = 800 Then
            Me.KryptonComboBox2.SelectedIndex = 0
        ElseIf renderDistance = 500 Then
            Me.KryptonComboBox2.SelectedIndex = 1
        ElseIf renderDistance = 400 Then
            Me.KryptonComboBox2.SelectedIndex = 2
        ElseIf renderDistance = 260 Then
            Me.KryptonComboBox2.SelectedIndex = 3
        Else
            Me.KryptonComboBox2.SelectedIndex = 4
        End If

        If detailThreshold = 900 Then
            Me.KryptonComboBox3.SelectedIndex = 0
        ElseIf detailThreshold = 550 Then
            Me.KryptonComboBox3.SelectedIndex = 1
        ElseIf detailThreshold = 450 Then
            Me.KryptonComboBox3.SelectedIndex = 2
        ElseIf detailThreshold = 300 Then
            Me.KryptonComboBox3.SelectedIndex = 3
        Else
            Me.KryptonComboBox3.SelectedIndex = 4
        End If

        Me.KryptonCheckBox2.Checked = weather

        ' 20 selects index 0 and 15 selects index 1. Every other speed selects index 2.
        If gameSpeed = 20 Then
            Me.KryptonComboBox4.SelectedIndex = 0
        ElseIf gameSpeed = 15 Then
            Me.KryptonComboBox4.SelectedIndex = 1
        Else
            Me.KryptonComboBox4.SelectedIndex = 2
        End If

        ' Set after all the control assignments above, so from here on the change handlers record
        ' user edits.
        Me.IsLoading = False
    End Sub

    ''' <summary>
    ''' Each change handler below only raises its setting's flag, and only once loading is over.
    ''' Selecting the same value again still leaves the flag set.
    ''' </summary>
    Private Sub KryptonComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KryptonComboBox1.SelectedIndexChanged
        If IsLoading = False Then
            ChangedResolution = True
        End If
    End Sub

    Private Sub KryptonTrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles KryptonTrackBar1.ValueChanged
        If IsLoading = False Then
            ChangedMusic = True
        End If
    End Sub

    Private Sub KryptonCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonCheckBox1.CheckedChanged
        If IsLoading = False Then
            ChangedShadow = True
        End If
    End Sub

    Private Sub KryptonComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KryptonComboBox2.SelectedIndexChanged
        If IsLoading = False Then
            ChangedRenderDistance = True
        End If
    End Sub

    Private Sub KryptonComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KryptonComboBox3.SelectedIndexChanged
        If IsLoading = False Then
            ChangedDetailThreshold = True
        End If
    End Sub

    Private Sub KryptonCheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles KryptonCheckBox2.CheckedChanged
        If IsLoading = False Then
            ChangedWeather = True
        End If
    End Sub

    Private Sub KryptonComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KryptonComboBox4.SelectedIndexChanged
        If IsLoading = False Then
            ChangedGameSpeed = True
        End If
    End Sub
End Class
