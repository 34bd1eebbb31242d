' Collects images and files for an add-on package and packs them into a 7-Zip archive on a
' background thread. Images the user picks get 64x64 thumbnails in ListView1, files go into
' ListView2 with their size and timestamp, and toolbar buttons add or remove entries depending on
' the current selection. CreateArchive asks for a target name, then hands the application data
' folder to BackgroundWorker1. Its DoWork copies the files and images into a timestamped working
' folder, writes Structure.xml describing the files, compresses the folder and reports the outcome
' through ReportProgress. Control values are read only through Me.Invoke, because DoWork runs off
' the UI thread.
Imports SevenZip
Imports System.ComponentModel
Imports LORVETRO.System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports LORVETRO.IO
Imports LORVETRO.Text.Encoding
Imports System.Windows.Forms.Integration
Imports Microsoft.WindowsAPICodePack


Partial Public Class MainForm
    Inherits LORVETRO.Windows7Form

    Friend WithEvents KryptonTextBox1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonTextBox2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonTextBox3 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonTextBox4 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonRichTextBox1 As ComponentFactory.Krypton.Toolkit.KryptonRichTextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    Dim WaitForm As WaitForm

    ''' <summary>
    ''' Native uxtheme call; the empty body is how a VB DllImport declaration is written, and Load
    ''' passes "explorer" with no id list to give both list views the Explorer visual style.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("uxtheme",
        CharSet:=Runtime.InteropServices.CharSet.Unicode)>
    Public Shared Function SetWindowTheme(hWnd As IntPtr, textSubAppName As String, textSubIdList As String) As Integer

    End Function

    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Windows versions with major number 6 or higher have the Explorer theme, so the call is
        ' skipped on older systems, and any failure is swallowed because the theme only changes
        ' appearance.
        If (New Version(My.Computer.Info.OSVersion)).Major >= 6 Then
            Try
                SetWindowTheme(ListView1.Handle, "explorer", Nothing)
                SetWindowTheme(ListView2.Handle, "explorer", Nothing)
            Catch
            End Try
        End If

        ' The native 7z.dll is expected beside the running executable, and this path has to be set
        ' before DoWork creates a SevenZipCompressor.
        SevenZip.SevenZipBase.SetLibraryPath(IO.Path.GetDirectoryName(My.Application.FTApplication.CurrentEXEPath) + "\7z.dll")

    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Dim OFD As New Microsoft.Win32.OpenFileDialog
        OFD.Filter = IO.GraphicsFilter + AllFilesFilter
        OFD.Title = "Add-On auswählen..."
        OFD.Multiselect = True
        ' The WPF dialog returns a nullable Boolean, so comparing with True treats both Cancel and
        ' no result as not confirmed.
        If OFD.ShowDialog = True Then
            Dim Images = OFD.FileNames
            For Each Image In Images
                Try
                    ' If a file cannot be opened as a bitmap, the exception skips the rest of this
                    ' block and nothing is added for it, so the list and ImageList1 stay in step.
                    Dim BMP As New System.Drawing.Bitmap(Image)
                    Dim LVI As New ListViewItem()
                    LVI.Text = IO.Path.GetFileName(Image)
                    ' Text holds only the file name for display, while Tag keeps the full path
                    ' that DoWork later loads the image from.
                    LVI.Tag = Image
                    ImageList1.Images.Add(ResizeImageWithoutStretching(BMP, 64, 64, Color.Transparent))
                    BMP.Dispose()
                    ' The thumbnail was just appended, so the last index in ImageList1 is the one
                    ' for this item.
                    LVI.ImageIndex = ImageList1.Images.Count - 1
                    ListView1.Items.Add(LVI)
                Catch ex As Exception
                    MessageBox.Show("Das Bild """ + Image + """ konnte nicht hinzugefügt werden.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Next Image

        End If

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Removal works on a single item, so the button is enabled only when exactly one entry is
        ' selected.
        If ListView1.SelectedItems.Count = 1 Then
            ToolStripButton4.Enabled = True
        Else
            ToolStripButton4.Enabled = False
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        ' Only the list entry is removed and its thumbnail stays in ImageList1, so the ImageIndex
        ' of every other item still points at the right image.
        ListView1.Items.Remove(ListView1.SelectedItems(0))
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        Dim OFD As New Microsoft.Win32.OpenFileDialog
        OFD.Filter = "Alle Dateien|*.*"
        OFD.Title = "Datei(en) hinzufügen..."
        OFD.Multiselect = True
        If OFD.ShowDialog = True Then
            Dim Files = OFD.FileNames
            For Each File In Files
                ' A file already in the list, compared by its exact full path string, is not added
                ' a second time.
                Dim IsExists As Boolean = False
                For Each FileListViewItem As ListViewItem In ListView2.Items
                    If FileListViewItem.Text = File Then
                        IsExists = True
                        Exit For
                    End If
                Next FileListViewItem

                If IsExists = False Then
                    Dim FLVI As New ListViewItem()
                    FLVI.Text = File
                    FLVI.SubItems.Add(GetFormattedSize(GetFileSize(File)))
                    Dim FileDate = New IO.FileInfo(File).LastWriteTime
                    ' Date and time are joined with "!" into one column.
                    FLVI.SubItems.Add(FileDate.ToShortDateString + "!" + FileDate.ToLongTimeString)
                    ListView2.Items.Add(FLVI)
                End If


            Next File
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        Dim iListView2Count As Integer
        ' Indices are collected first because removing items while enumerating SelectedItems would
        ' change that collection.
        Dim RemoveList As New Generic.List(Of Integer)
        For Each item As ListViewItem In ListView2.SelectedItems
            RemoveList.Add(ListView2.Items.IndexOf(item))
        Next item
        iListView2Count = RemoveList.Count
        ' Removal runs from the last collected index back to the first, so with indices in
        ' ascending order each removal leaves the lower, not yet removed, indices unchanged.
        While iListView2Count > 0
            ListView2.Items.RemoveAt(RemoveList(iListView2Count - 1))
            iListView2Count -= 1
        End While
    End Sub

    Private Sub ListView2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If ListView2.SelectedItems.Count = 0 Then
            ToolStripButton6.Enabled = False
        Else
            ToolStripButton6.Enabled = True
        End If
    End Sub

    Dim AddOnSaveArchivePath As String

    ''' <summary>
    ''' The result is True whether or not the user confirmed the dialog. RunWorkerAsync throws if
    ''' the worker is still busy with an earlier run.
    ''' </summary>
    Public Function CreateArchive()
        Dim SFD As New Microsoft.Win32.SaveFileDialog
        SFD.Filter = "Alle Dateien|*.*"
        SFD.Title = "Add-On als Datei speichern unter..."
        If SFD.ShowDialog = True Then
            Windows7SetProgressBarState(Microsoft.WindowsAPICodePack.Taskbar.TaskbarProgressBarState.Indeterminate)
            AddOnSaveArchivePath = SFD.FileName
            ' The application data folder is passed as the worker argument and is used as the base
            ' for the working folder and the archive.
            BackgroundWorker1.RunWorkerAsync(My.Application.FTApplication.AppDataDir)
            WaitForm.ShowWaitForm()
        End If
        Return True
    End Function

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        CreateArchive()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem8.Click
        CreateArchive()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' e.Argument is the folder passed from CreateArchive and serves as the base for every
            ' path built below.
            Dim zipper As New SevenZipCompressor(CStr(e.Argument))
            zipper.ArchiveFormat = OutArchiveFormat.SevenZip
            zipper.CompressionLevel = CompressionLevel.Ultra
            ' Separators that are not allowed in file names are replaced, e.g. a long time of
            ' 14:05:09 becomes 14-05-09. Only "/" and ":" are replaced, so the result depends on
            ' the culture's date and time format.
            Dim TempZipperDir As String = e.Argument.ToString + "\" + Now.ToShortDateString.Replace("/", "-") + Now.ToLongTimeString.Replace(":", "-") + "."
            If System.IO.Directory.Exists(TempZipperDir) = False Then System.IO.Directory.CreateDirectory(TempZipperDir)
            If System.IO.Directory.Exists(TempZipperDir + "\Files") = False Then System.IO.Directory.CreateDirectory(TempZipperDir + "\Files")
            If System.IO.Directory.Exists(TempZipperDir + "\Images") = False Then System.IO.Directory.CreateDirectory(TempZipperDir + "\Images")
            Dim XMLDoc As New Xml.XmlDocument
            Dim XMLDocRootNode As Xml.XmlElement = XMLDoc.CreateElement("FT_ERS_V2_ADDON_UNINSTALL")
            Dim XMLDocInfoNode As Xml.XmlElement = XMLDoc.CreateElement("Info")

            Dim FileItems As ListViewItem() = Nothing, ImageItems As ListViewItem() = Nothing
            ' Controls may only be touched on the UI thread, so Invoke runs this block there and
            ' blocks until it finishes. The item arrays are therefore filled before the loops
            ' below read them.
            Me.Invoke(New MethodInvoker(Sub()
                                            XMLDocInfoNode.SetAttribute("Title", KryptonTextBox1.Text)
                                            XMLDocInfoNode.SetAttribute("Author", KryptonTextBox2.Text)
                                            XMLDocInfoNode.SetAttribute("First", KryptonTextBox3.Text)
                                            XMLDocInfoNode.SetAttribute("Update", KryptonTextBox4.Text)
                                            XMLDocInfoNode.SetAttribute("Description", KryptonRichTextBox1.Text)
                                            FileItems = ListView2.Items.Cast(Of ListViewItem).ToArray()
                                            ImageItems = ListView1.Items.Cast(Of ListViewItem).ToArray()
                                        End Sub))

            XMLDocRootNode.AppendChild(XMLDocInfoNode)

            Dim XMLDocFiles As Xml.XmlElement = XMLDoc.CreateElement("Files")

            Dim Random As New Random
            For Each item As ListViewItem In FileItems
                ' Renaming avoids clashes between equal file names. For example, report.pdf at
                ' 14:05:09.123 with random 57 becomes report^14-05-09123^57.pdf. Random.Next(12,
                ' 180) yields 12 to 179.
                Dim NewFileName As String = IO.Path.GetFileNameWithoutExtension(item.Text) + "^" + Now.ToLongTimeString.Replace(":", "-") + Now.Millisecond.ToString + "^" + Random.Next(12, 180).ToString + IO.Path.GetExtension(item.Text)
                ' CopyFile without overwrite throws if the target name already exists. That
                ' exception ends the whole run through the outer Catch.
                My.Computer.FileSystem.CopyFile(item.Text, TempZipperDir + "\Files\" + NewFileName)
                Dim XMLDocFileNode As Xml.XmlElement = XMLDoc.CreateElement("File")
                XMLDocFileNode.SetAttribute("InnerPath", NewFileName)
                ' InnerPath names the copy inside the archive and FilePath keeps the original full
                ' path, so each copied file can be matched to where it came from.
                XMLDocFileNode.SetAttribute("FilePath", item.Text)
                XMLDocFiles.AppendChild(XMLDocFileNode)
            Next

            XMLDocRootNode.AppendChild(XMLDocFiles)
            XMLDoc.AppendChild(XMLDocRootNode)
            ' The XML is saved once all files are copied. Images are not listed in it.
            XMLDoc.Save(TempZipperDir + "\Structure.xml")

            For Each item As ListViewItem In ImageItems
                Try
                    Dim BMP As New System.Drawing.Bitmap(item.Tag.ToString)
                    ' The extension is always .jpeg because every image is re-encoded as JPEG
                    ' below, whatever its source format.
                    Dim NewFileName As String = IO.Path.GetFileNameWithoutExtension(item.Text) + "^" + Now.Millisecond.ToString + "^" + Random.Next(12, 180).ToString + "^.jpeg"
                    Using ImageStream As New System.IO.FileStream(TempZipperDir + "\Images\" + NewFileName, System.IO.FileMode.Create)
                        BMP.Save(ImageStream, Imaging.ImageFormat.Jpeg)
                    End Using
                    ' A failure on one image is swallowed, so that image is left out and the run
                    ' continues with the next one.
                    BMP.Dispose()
                Catch ex As Exception

                End Try
            Next

            ' The archive is written into the argument folder and named after the long time with
            ' colons replaced, plus the .Addon-FTV2 extension.
            Dim AddOnArchivePath As String = e.Argument.ToString + "\" + Now.ToLongTimeString.Replace(":", "-") + ".Addon-FTV2"

            zipper.CompressDirectory(TempZipperDir, AddOnArchivePath, True)

            ' The percentage tells the outcome apart: 100 carries the archive path as user state,
            ' while 99 on failure carries the exception.
            BackgroundWorker1.ReportProgress(100, AddOnArchivePath)
        Catch ex As Exception
            BackgroundWorker1.ReportProgress(99, ex)
        End Try
    End Sub

End Class
