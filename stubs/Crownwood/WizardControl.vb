' Stand-in for the wizard control of the Crownwood DotNetMagic library, which no registry here
' serves: a header with the title and the shown page's subtitle, the shown page in the body, and
' Back, Next, Finish and Cancel buttons in the trailer. Only the members that LCIAT uses are here.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Crownwood.DotNetMagic.Common

    Public Enum VisualStyle
        IDE
    End Enum

End Namespace

Namespace Crownwood.DotNetMagic.Controls

    ''' <summary>Whether a wizard button is shown.</summary>
    Public Enum Status
        No
        Yes
    End Enum

    Public Class WizardControl
        Inherits UserControl

        Public Event NextClick As CancelEventHandler
        Public Event BackClick As CancelEventHandler
        Public Event FinishClick As EventHandler
        Public Event CancelClick As EventHandler
        Public Event WizardPageEnter(ByVal wp As WizardPage, ByVal wc As WizardControl)

        Private ReadOnly mpnlHeader As New Panel
        Private ReadOnly mpnlTrailer As New Panel
        Private WithEvents mpnlBody As New Panel
        Private ReadOnly mlblTitle As New Label
        Private ReadOnly mlblSubTitle As New Label
        Private ReadOnly mpicPicture As New PictureBox
        Private WithEvents mbtnBack As New Button
        Private WithEvents mbtnNext As New Button
        Private WithEvents mbtnFinish As New Button
        Private WithEvents mbtnCancel As New Button
        Private ReadOnly mobjPages As WizardPageCollection
        Private miSelectedIndex As Integer = -1
        Private meShowNext As Status = Status.Yes
        Private meShowFinish As Status = Status.Yes

        Public Sub New()
            Me.mobjPages = New WizardPageCollection(Me)
            With Me.mlblTitle
                .Dock = DockStyle.Top
                .Height = 30
                .Padding = New Padding(8, 8, 0, 0)
                .Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
            End With
            Me.mlblSubTitle.Dock = DockStyle.Fill
            Me.mlblSubTitle.Padding = New Padding(24, 2, 0, 0)
            Me.mpicPicture.Dock = DockStyle.Right
            Me.mpicPicture.SizeMode = PictureBoxSizeMode.Zoom
            Me.mpnlHeader.Controls.AddRange(New Control() {Me.mlblSubTitle, Me.mlblTitle, Me.mpicPicture})
            ' Right to left: Cancel stands at the right edge, and a hidden button leaves no gap.
            Dim flpButtons As New FlowLayoutPanel
            flpButtons.Dock = DockStyle.Fill
            flpButtons.FlowDirection = FlowDirection.RightToLeft
            flpButtons.Padding = New Padding(8, 10, 8, 0)
            For Each objButton As Button In New Button() {Me.mbtnCancel, Me.mbtnFinish, Me.mbtnNext, Me.mbtnBack}
                flpButtons.Controls.Add(objButton)
            Next
            Me.mbtnBack.Text = "< Back"
            Me.mbtnBack.Name = "btnBack"
            Me.mbtnNext.Text = "Next >"
            Me.mbtnNext.Name = "btnNext"
            Me.mbtnFinish.Text = "Finish"
            Me.mbtnFinish.Name = "btnFinish"
            Me.mbtnCancel.Text = "Cancel"
            Me.mbtnCancel.Name = "btnCancel"
            Me.mpnlTrailer.Controls.Add(flpButtons)
            Me.mpnlBody.Dock = DockStyle.Fill
            Me.Controls.AddRange(New Control() {Me.mpnlBody, Me.mpnlHeader, Me.mpnlTrailer})
        End Sub

        Public ReadOnly Property HeaderPanel() As Panel
            Get
                Return Me.mpnlHeader
            End Get
        End Property

        Public ReadOnly Property TrailerPanel() As Panel
            Get
                Return Me.mpnlTrailer
            End Get
        End Property

        Public ReadOnly Property WizardPages() As WizardPageCollection
            Get
                Return Me.mobjPages
            End Get
        End Property

        ''' <summary>
        ''' Stored only: the wizard looks the same whatever the value. This is unlike DotNetMagic,
        ''' where the visual style sets how the control is drawn.
        ''' </summary>
        Public Property Style() As Crownwood.DotNetMagic.Common.VisualStyle

        Public Property Title() As String
            Get
                Return Me.mlblTitle.Text
            End Get
            Set(ByVal value As String)
                Me.mlblTitle.Text = value
            End Set
        End Property

        Public Property Picture() As Image
            Get
                Return Me.mpicPicture.Image
            End Get
            Set(ByVal value As Image)
                Me.mpicPicture.Image = value
            End Set
        End Property

        Public Property ShowNextButton() As Status
            Get
                Return Me.meShowNext
            End Get
            Set(ByVal value As Status)
                Me.meShowNext = value
                Me.mbtnNext.Visible = (value = Status.Yes)
            End Set
        End Property

        Public Property ShowFinishButton() As Status
            Get
                Return Me.meShowFinish
            End Get
            Set(ByVal value As Status)
                Me.meShowFinish = value
                Me.mbtnFinish.Visible = (value = Status.Yes)
            End Set
        End Property

        ''' <summary>The shown page; setting it shows that page, once the pages are added.</summary>
        Public Property SelectedIndex() As Integer
            Get
                Return Me.miSelectedIndex
            End Get
            Set(ByVal value As Integer)
                Me.miSelectedIndex = value
                Me.ShowSelectedPage()
            End Set
        End Property

        Friend Sub ShowSelectedPage()
            If Me.miSelectedIndex < 0 OrElse Me.miSelectedIndex >= Me.mobjPages.Count Then Exit Sub
            Dim objPage As WizardPage = Me.mobjPages(Me.miSelectedIndex)
            For Each objEach As WizardPage In Me.mobjPages
                objEach.Visible = objEach Is objPage
            Next
            Me.ShowSubTitle()
            Me.mbtnBack.Enabled = Me.miSelectedIndex > 0
            Me.mbtnNext.Enabled = Me.miSelectedIndex < Me.mobjPages.Count - 1
            RaiseEvent WizardPageEnter(objPage, Me)
        End Sub

        ' Every page stands in the body, hidden until shown, so that each follows the body's size.
        Friend Sub AddPage(ByVal objPage As WizardPage)
            objPage.Wizard = Me
            objPage.Dock = DockStyle.Fill
            objPage.Visible = False
            Me.mpnlBody.Controls.Add(objPage)
        End Sub

        ' The hidden pages, which docking leaves alone, follow the body's size as the shown one does.
        Private Sub mpnlBody_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles mpnlBody.Resize
            For Each objPage As WizardPage In Me.mobjPages
                objPage.Bounds = Me.mpnlBody.ClientRectangle
            Next
        End Sub

        Friend Sub ShowSubTitle()
            Me.mlblSubTitle.Text = Me.mobjPages(Me.miSelectedIndex).SubTitle
        End Sub

        Private Sub mbtnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mbtnBack.Click
            Dim objArgs As New CancelEventArgs
            RaiseEvent BackClick(Me, objArgs)
            If Not objArgs.Cancel AndAlso Me.miSelectedIndex > 0 Then Me.SelectedIndex = Me.miSelectedIndex - 1
        End Sub

        Private Sub mbtnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mbtnNext.Click
            Dim objArgs As New CancelEventArgs
            RaiseEvent NextClick(Me, objArgs)
            If Not objArgs.Cancel AndAlso Me.miSelectedIndex < Me.mobjPages.Count - 1 Then Me.SelectedIndex = Me.miSelectedIndex + 1
        End Sub

        Private Sub mbtnFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mbtnFinish.Click
            RaiseEvent FinishClick(Me, EventArgs.Empty)
        End Sub

        Private Sub mbtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mbtnCancel.Click
            RaiseEvent CancelClick(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class WizardPageCollection
        Inherits Collection(Of WizardPage)

        Private ReadOnly mobjWizard As WizardControl

        Friend Sub New(ByVal wizard As WizardControl)
            Me.mobjWizard = wizard
        End Sub

        ''' <summary>
        ''' Only AddRange puts a page into the body, links it to the wizard and shows the selected
        ''' page. Pages given to the inherited Add or Insert join the list but stay outside the
        ''' control, unlike DotNetMagic, where any page added to WizardPages becomes part of the
        ''' wizard.
        ''' </summary>
        Public Sub AddRange(ByVal pages As WizardPage())
            For Each objPage As WizardPage In pages
                Me.Add(objPage)
                Me.mobjWizard.AddPage(objPage)
            Next
            Me.mobjWizard.ShowSelectedPage()
        End Sub
    End Class

    Public Class WizardPage
        Inherits Panel

        Friend Wizard As WizardControl
        Private mobjControl As System.Windows.Forms.Control
        Private msSubTitle As String = ""

        Public Sub New()
            ' The content keeps the designer's inset: 6 pixels at the top left, 5 at the bottom right.
            Me.Padding = New Padding(6, 6, 5, 5)
        End Sub

        Public Property Title() As String = ""
        ''' <summary>The shown page's subtitle stands under the title in its wizard's header.</summary>
        Public Property SubTitle() As String
            Get
                Return Me.msSubTitle
            End Get
            Set(ByVal value As String)
                Me.msSubTitle = value
                If Me.Selected Then Me.Wizard.ShowSubTitle()
            End Set
        End Property
        Public Property CaptionTitle() As String = ""
        Public Property ToolTip() As String = ""
        Public Property FullPage() As Boolean
        Public Property InactiveBackColor() As Color
        Public Property InactiveTextBackColor() As Color
        Public Property InactiveTextColor() As Color
        Public Property SelectBackColor() As Color
        Public Property SelectTextBackColor() As Color
        Public Property SelectTextColor() As Color

        ''' <summary>The page's content, which fills the page.</summary>
        Public Property Control() As System.Windows.Forms.Control
            Get
                Return Me.mobjControl
            End Get
            Set(ByVal value As System.Windows.Forms.Control)
                If Me.mobjControl IsNot Nothing Then Me.Controls.Remove(Me.mobjControl)
                Me.mobjControl = value
                If value IsNot Nothing Then
                    value.Dock = DockStyle.Fill
                    Me.Controls.Add(value)
                End If
            End Set
        End Property

        ''' <summary>True while this is its wizard's shown page; setting it True shows it.</summary>
        Public Property Selected() As Boolean
            Get
                Return Me.Wizard IsNot Nothing AndAlso Me.Wizard.SelectedIndex = Me.Wizard.WizardPages.IndexOf(Me)
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Me.Wizard IsNot Nothing Then Me.Wizard.SelectedIndex = Me.Wizard.WizardPages.IndexOf(Me)
            End Set
        End Property
    End Class

End Namespace
