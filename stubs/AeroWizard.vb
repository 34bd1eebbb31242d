' Stand-in for AeroWizard (AeroWizard.WizardControl and WizardPage), which no registry here serves:
' a wizard that shows one page at a time under its title, with Back, Next/Finish and Cancel below.
Namespace AeroWizard

    Public Class WizardPageConfirmEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class WizardPage
        Inherits Panel
        Public Event Rollback(sender As Object, e As WizardPageConfirmEventArgs)
        Public Property NextPage As WizardPage
        Public Property AllowNext As Boolean = True
        Public Property AllowCancel As Boolean = True
        Public Property ShowCancel As Boolean = True
        Public Property IsFinishPage As Boolean

        Friend Function ConfirmRollback() As Boolean
            Dim e As New WizardPageConfirmEventArgs
            RaiseEvent Rollback(Me, e)
            Return Not e.Cancel
        End Function
    End Class

    Public Class WizardControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Event SelectedPageChanged As EventHandler
        Public ReadOnly Property Pages As New List(Of WizardPage)
        Public Property Title As String
        Public Property TitleIcon As Icon
        Public Property BackButtonToolTipText As String
        Public Property CancelButtonText As String
        Public Property FinishButtonText As String
        Public Property NextButtonText As String
        Public ReadOnly Property SelectedPage As WizardPage

        Private ReadOnly History As New Stack(Of WizardPage)
        Private ReadOnly Header As New Label With {.Dock = DockStyle.Top, .Height = 40, .Font = New Font("Segoe UI", 12)}
        Private ReadOnly Bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly BackButton As New Button With {.Name = "BackButton"}
        Private ReadOnly NextButton As New Button With {.Name = "NextButton"}
        Private ReadOnly CloseButton As New Button With {.Name = "CancelButton"}

        Public Sub New()
            Dock = DockStyle.Fill
            Bar.Controls.AddRange({CloseButton, NextButton, BackButton})
            Controls.Add(Bar)
            Controls.Add(Header)
            AddHandler BackButton.Click, Sub() GoBack()
            AddHandler NextButton.Click, Sub() GoNext()
            AddHandler CloseButton.Click, Sub() FindForm().Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Pages are docked and added to the control only here, so pages put into Pages after
        ''' EndInit are never shown; in AeroWizard a page added to Pages is added to the control at
        ''' once.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each Page As WizardPage In Pages
                Page.Dock = DockStyle.Fill
                Page.Visible = False
                Controls.Add(Page)
                Page.BringToFront()
            Next
            If Pages.Count > 0 Then ShowPage(Pages(0))
        End Sub

        Private Sub ShowPage(Page As WizardPage)
            If _SelectedPage IsNot Nothing Then _SelectedPage.Visible = False
            _SelectedPage = Page
            Page.Visible = True
            UpdateBar()
        End Sub

        Private Sub UpdateBar()
            Dim Page As WizardPage = SelectedPage
            If Page Is Nothing Then Return
            Header.Text = Title & " - " & Page.Text
            ' The Back button shows BackButtonToolTipText as its caption, whereas AeroWizard draws
            ' Back as an arrow in the title area and uses this text only as the arrow's tooltip.
            BackButton.Text = BackButtonToolTipText
            BackButton.Enabled = History.Count > 0
            NextButton.Text = If(IsLast(Page), FinishButtonText, NextButtonText)
            NextButton.Enabled = Page.AllowNext
            CloseButton.Text = CancelButtonText
            CloseButton.Enabled = Page.AllowCancel
            CloseButton.Visible = Page.ShowCancel
        End Sub

        Private Function IsLast(Page As WizardPage) As Boolean
            Return Page.IsFinishPage OrElse (Page.NextPage Is Nothing AndAlso Pages.IndexOf(Page) = Pages.Count - 1)
        End Function

        Private Sub GoNext()
            If IsLast(SelectedPage) Then
                FindForm().Close()
                Return
            End If
            History.Push(SelectedPage)
            ShowPage(If(SelectedPage.NextPage, Pages(Pages.IndexOf(SelectedPage) + 1)))
            RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub GoBack()
            If History.Count = 0 OrElse Not SelectedPage.ConfirmRollback() Then Return
            ShowPage(History.Pop())
            RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            UpdateBar()
        End Sub
    End Class

End Namespace
