Imports System
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports System.ComponentModel

Imports Microsoft.Win32
Imports Microsoft.WindowsAPICodePack.Taskbar
Partial Public Class MainForm
    Inherits LORVETRO.Windows7Form

    ''' <summary>
    ''' The worker's progress report doubles as its completion signal. Each report first clears the
    ''' taskbar progress and closes the wait window. A percentage of 100 carries the temporary
    ''' archive path in UserState; any other percentage carries the Exception that stopped the work.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Me.Windows7SetProgressBarState(TaskbarProgressBarState.NoProgress)
        WaitForm.CloseWaitForm()
        If e.ProgressPercentage = 100 Then
            Dim TempFile As String = CStr(e.UserState)
            Do
                Try
                    ' Overwrites any existing archive at the target path.
                    System.IO.File.Copy(TempFile, Me.AddOnSaveArchivePath, True)
                    MessageBox.Show(My.Resources.Label_SuccessAddOnModified, My.Resources.Label_ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Only Yes offers a new target path. No and Cancel both fall through to Exit
                    ' Do and leave the temporary file uncopied.
                    If MessageBox.Show(My.Resources.Label_FailedModifyAddOn, My.Resources.Label_ApplicationName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then

                        Dim SaveFileDialog As New Microsoft.Win32.SaveFileDialog

                        SaveFileDialog.Filter = My.Resources.Label_OpenFileFilter
                        SaveFileDialog.Title = My.Resources.Label_OpenAddOn
                        ' The dialog answers with a Boolean?, so a cancelled dialog (False) ends
                        ' the attempt.
                        If SaveFileDialog.ShowDialog = True Then
                            Me.AddOnSaveArchivePath = SaveFileDialog.FileName()
                            ' Jumps back to the copy and skips the Exit Do below, so the copy is
                            ' retried at the new path. This repeats until a copy succeeds or the
                            ' user declines.
                            Continue Do
                        Else
                            'Abbruch
                        End If
                    Else
                        'do nothing
                    End If
                End Try
                ' Reached after a successful copy or once the user gives up.
                Exit Do
            Loop
            ' Keeps the success path from falling into the error branch below.
            Exit Sub
        End If
        ' DirectCast requires UserState to be an Exception whenever the percentage is not 100.
        Dim _error As Exception = DirectCast(e.UserState, Exception)
        MessageBox.Show(My.Resources.Label_ProcessingAddonFailed & _error.Message, My.Resources.Label_ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Try
            ' Any exception from opening the link is caught and discarded, so the menu item simply
            ' does nothing when the link cannot be opened.
            System.Diagnostics.Process.Start(My.Resources.Link_LicenseInformation)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Try
            System.Diagnostics.Process.Start(My.Resources.Link_OnlineHelp)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim AboutForm As New AboutForm
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        AboutForm.ShowDialog()
        AboutForm.Dispose()
    End Sub
    ''' <summary>
    ''' Path of the last successfully opened or saved project. The save handlers compare it with
    ''' Label_Empty to choose between saving in place and asking for a path.
    ''' </summary>
    Private CurrentFile As String
    ''' <summary>
    ''' Reads a project file in the layout that SaveFile writes and fills the form from it. It
    ''' returns True on success. Any missing section, or XML that cannot be loaded, ends in an
    ''' exception, and ShowOpenDialog turns every such exception into one message.
    ''' </summary>
    Public Function OpenFile(ByVal Path As String)
        Dim XMLDoc As New XmlDocument
        ' With no resolver, the document's external references such as DTDs or entities are not
        ' fetched.
        XMLDoc.XmlResolver = Nothing
        XMLDoc.Load(Path)
        Dim Base As XmlElement = XMLDoc.DocumentElement
        Dim Info_AddOn_Title As String = My.Resources.Label_Empty
        Dim Info_AddOn_Author As String = My.Resources.Label_Empty
        Dim Info_AddOn_Version As String = My.Resources.Label_Empty
        Dim Info_AddOn_Web As String = My.Resources.Label_Empty
        Dim Info_AddOn_Description As String = My.Resources.Label_Empty
        Dim Info_AddOn_Map_Files As New List(Of String)
        Dim Info_AddOn_Config_Files As New List(Of String)
        Dim InfoFound As Boolean = False
        Dim MapFilesFound As Boolean = False
        Dim ConfigFilesFound As Boolean = False

        ' Only direct children of the root are examined. A repeated Info element overwrites the
        ' earlier values, while repeated Map or Configuration elements add to their lists.
        For Each CurrentElement As XmlElement In Base.SelectNodes("*")
            If CurrentElement.Name = "Info" Then
                InfoFound = True
                Info_AddOn_Title = CurrentElement.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_Title)
                Info_AddOn_Author = CurrentElement.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_Author)
                Info_AddOn_Version = CurrentElement.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_Version)
                Info_AddOn_Web = CurrentElement.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_Web)
                Info_AddOn_Description = CurrentElement.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_Description)
            ElseIf CurrentElement.Name = "Map" Then
                MapFilesFound = True
                For Each MapFile As XmlElement In CurrentElement.SelectNodes("*")
                    ' A child element without the file attribute yields an empty path. The Bitmap
                    ' constructor then fails on it, and the entry is counted as a map error.
                    Info_AddOn_Map_Files.Add(MapFile.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_File))
                Next
            ElseIf CurrentElement.Name = "Configuration" Then
                ConfigFilesFound = True
                For Each ConfigFile As XmlElement In CurrentElement.SelectNodes("*")
                    Info_AddOn_Config_Files.Add(ConfigFile.GetAttribute(My.Resources.Label_XML_Attribut_AddOn_File))
                Next
            End If
        Next
        ' A section counts as found even when it is empty, so a project with no map files and no
        ' config files still loads.
        If (InfoFound And MapFilesFound And ConfigFilesFound) Then
            'Nun AddOnInfo lesen 
            Me.KryptonTextBox1.Text = Info_AddOn_Title
            Me.KryptonTextBox2.Text = Info_AddOn_Author
            Me.KryptonTextBox3.Text = Info_AddOn_Version
            Me.KryptonTextBox4.Text = Info_AddOn_Web
            Me.KryptonRichTextBox1.Text = Info_AddOn_Description
            Me.ListView1.Items.Clear()
            Me.ListView2.Items.Clear()
            ' The image list is cleared along with the list views so that image indices restart at
            ' 0 and stay aligned with the items.
            Me.ImageList1.Images.Clear()
            Dim MapFilesError As Integer = 0
            Dim ConfigFilesError As Integer = 0
            For Each CurrentMapFile In Info_AddOn_Map_Files
                Try
                    ' Map files must load as bitmaps. A missing or unreadable file throws and is
                    ' counted rather than listed.
                    Dim MapBitmap As New Bitmap(CurrentMapFile)
                    Dim MapListViewItem As New ListViewItem
                    MapListViewItem.Text = System.IO.Path.GetFileName(CurrentMapFile)
                    ' The item shows only the file name, so the full path is kept in Tag, where
                    ' SaveFile reads it back.
                    MapListViewItem.Tag = CurrentMapFile

                    Me.ImageList1.Images.Add(ImageFunctions.ResizeImageWithoutStretching(MapBitmap, 64, 64, Color.Transparent))
                    MapBitmap.Dispose()
                    ' The new thumbnail is always the last image, so its index is Count - 1. For
                    ' example, the third map loaded gets index 2.
                    MapListViewItem.ImageIndex = Me.ImageList1.Images.Count - 1
                    Me.ListView1.Items.Add(MapListViewItem)
                Catch ex As Exception
                    MapFilesError += 1
                End Try

            Next
            For Each CurrentConfigFile In Info_AddOn_Config_Files

                Try
                    ' A config file that does not exist is counted as an error just like one that
                    ' throws while being read.
                    If System.IO.File.Exists(CurrentConfigFile) Then
                        Dim ConfigListViewItem As New ListViewItem
                        ' Unlike map items, config items keep the full path as their Text, which
                        ' SaveFile writes back.
                        ConfigListViewItem.Text = CurrentConfigFile


                        Dim ConfigFileSize As Long = FileFunctions.GetFileSize(CurrentConfigFile)
                        ConfigListViewItem.SubItems.Add(FileFunctions.GetFormattedSize(ConfigFileSize))

                        Dim ConfigFileLastChange As Date = (New FileInfo(CurrentConfigFile)).LastWriteTime
                        ConfigListViewItem.SubItems.Add(ConfigFileLastChange.ToShortDateString & My.Resources.Label_SEP & ConfigFileLastChange.ToLongTimeString)
                        Me.ListView2.Items.Add(ConfigListViewItem)
                    Else
                        ConfigFilesError += 1
                    End If
                Catch ex As Exception
                    ConfigFilesError += 1
                End Try

            Next

            ' Chooses one of three warnings by which kinds of files failed. When nothing failed,
            ' no message is shown.
            If ConfigFilesError = 0 And MapFilesError > 0 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Label_SomeMapFilesNotFound, My.Resources.Label_ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf ConfigFilesError > 0 And MapFilesError = 0 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Label_SomeConfigFilesNotFound, My.Resources.Label_ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf ConfigFilesError > 0 And MapFilesError > 0 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Label_SomeMapAndConfigFilesNotFound, My.Resources.Label_ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


            ' Set only after a successful load, so a failed open keeps the previous path.
            Me.CurrentFile = Path
            Return True
        Else
            ' This exception is caught by ShowOpenDialog, which shows Error_AddOnCorrupt instead
            ' of this text.
            Throw New Exception(My.Resources.Error_AddOnIncorrect)
        End If
    End Function
    ''' <summary>
    ''' Opens the chosen file through OpenFile and reports any failure. It returns True whether the
    ''' user opened, cancelled or hit an error.
    ''' </summary>
    Public Function ShowOpenDialog()
        Dim OpenFileDialog As New Microsoft.Win32.OpenFileDialog

        OpenFileDialog.Filter = My.Resources.Label_OpenFileFilter
        OpenFileDialog.Title = My.Resources.Label_OpenAddOn
        OpenFileDialog.Multiselect = True

        If OpenFileDialog.ShowDialog = True Then
            Try
                Me.OpenFile(OpenFileDialog.FileName)
            Catch ex As Exception
                'Fehler
                MessageBox.Show(My.Resources.Error_AddOnCorrupt, My.Resources.Label_ApplicationName, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Else
            'Abbruch
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes the form's current state as a project file that OpenFile can read back. Map and
    ''' config files that failed to load were never listed, so they are not written. Exceptions from
    ''' saving reach the caller, and the success message appears only after the file is written.
    ''' </summary>
    Public Function SaveFile(ByVal Path As String)

        Dim XMLDoc As New XmlDocument()

        Dim base As XmlElement = XMLDoc.CreateElement("AddOn_Info")

        Dim Info As XmlElement = XMLDoc.CreateElement("Info")
        Info.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_Title, Me.KryptonTextBox1.Text)
        Info.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_Author, Me.KryptonTextBox2.Text)
        Info.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_Version, Me.KryptonTextBox3.Text)
        Info.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_Web, Me.KryptonTextBox4.Text)
        Info.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_Description, Me.KryptonRichTextBox1.Text)
        base.AppendChild(Info)

        Dim MapElement As XmlElement = XMLDoc.CreateElement("Map")
        For Each CurrentMap As ListViewItem In Me.ListView1.Items
            Dim CurrentMapElement As XmlElement = XMLDoc.CreateElement("MapFile")
            ' Tag holds the full map path. Text holds only the file name.
            CurrentMapElement.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_File, CStr(CurrentMap.Tag))
            MapElement.AppendChild(CurrentMapElement)
        Next
        base.AppendChild(MapElement)

        Dim ConfigElement As XmlElement = XMLDoc.CreateElement("Configuration")
        For Each CurrentConfig As ListViewItem In Me.ListView2.Items
            Dim CurrentConfigElement As XmlElement = XMLDoc.CreateElement("ConfigFile")
            CurrentConfigElement.SetAttribute(My.Resources.Label_XML_Attribut_AddOn_File, CurrentConfig.Text)
            ConfigElement.AppendChild(CurrentConfigElement)
        Next
        base.AppendChild(ConfigElement)

        ' The root and its sections are built detached and attached to the document only at the
        ' end.
        XMLDoc.AppendChild(base)
        XMLDoc.Save(Path)

        MessageBox.Show(My.Resources.Label_AddOnSaved, My.Resources.Label_ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function
    ''' <summary>
    ''' Asks for a path and saves there. CurrentFile changes only when SaveFile succeeds, because
    ''' the assignment follows it inside the Try.
    ''' </summary>
    Public Function ShowSaveAsDialog()
        Dim SaveFileDialog As New Microsoft.Win32.SaveFileDialog

        SaveFileDialog.Filter = My.Resources.Label_OpenFileFilter
        SaveFileDialog.Title = My.Resources.Label_SaveAddOn
        If SaveFileDialog.ShowDialog = True Then
            Try
                Me.SaveFile(SaveFileDialog.FileName)
                Me.CurrentFile = SaveFileDialog.FileName
            Catch ex As Exception
                'Fehler
                MessageBox.Show(My.Resources.Error_AddOnSaving, My.Resources.Label_ApplicationName, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Else
            'Abbruch
        End If
        Return True
    End Function

    Private Sub ToolStripMenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' Saves in place when a path is known. If that save fails, or no path is known, the user
        ' is asked for a new one.
        If CurrentFile <> My.Resources.Label_Empty Then
            Try
                Me.SaveFile(CurrentFile)
            Catch ex As Exception
                Me.ShowSaveAsDialog()
            End Try
        Else
            Me.ShowSaveAsDialog()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Same logic as the Save menu item: save in place when possible, otherwise fall back to
        ' Save As.
        If CurrentFile <> My.Resources.Label_Empty Then
            Try
                Me.SaveFile(CurrentFile)
            Catch ex As Exception
                Me.ShowSaveAsDialog()
            End Try
        Else
            Me.ShowSaveAsDialog()
        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Me.ShowSaveAsDialog()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Me.ShowOpenDialog()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.ShowOpenDialog()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Me.Close()
    End Sub
End Class
