' Stand-in for the third-party Gui.Wizard control (no registry serves it): a small working
' wizard with only the members that main.vb and main.Designer.vb use.

''' <summary>
''' Shows one of its Pages at a time above a Back, Next and Cancel bar.
''' </summary>
Public Class Wizard
    Inherits UserControl

    Public ReadOnly Pages As New List(Of WizardPage)
    Private ReadOnly bar As New Panel
    Private ReadOnly btnBack As New Button
    Private ReadOnly btnNext As New Button
    Private ReadOnly btnCancel As New Button
    Private current As Integer = -1
    Private nextOn As Boolean = True

    Public Sub New()
        bar.Dock = DockStyle.Bottom
        bar.Height = 48
        btnBack.Text = "< Back"
        btnNext.Text = "Next >"
        btnCancel.Text = "Cancel"
        Dim x As Integer = 16
        For Each b As Button In New Button() {btnBack, btnNext, btnCancel}
            b.SetBounds(x, 12, 75, 24)
            x += 88
            bar.Controls.Add(b)
        Next
        Controls.Add(bar)
        AddHandler btnBack.Click, Sub() ShowPage(current - 1, False)
        AddHandler btnNext.Click, AddressOf NextClick
        AddHandler btnCancel.Click, Sub() FindForm().Close()
    End Sub

    ''' <summary>
    ''' Whether Next can be pressed. The button follows on the control's own thread, since the
    ''' program sets this from worker threads.
    ''' </summary>
    Public Property NextEnabled As Boolean
        Get
            Return nextOn
        End Get
        Set(ByVal value As Boolean)
            nextOn = value
            If btnNext.InvokeRequired Then
                btnNext.BeginInvoke(New MethodInvoker(Sub() btnNext.Enabled = nextOn))
            Else
                btnNext.Enabled = value
            End If
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Docking runs from the back: the bar takes the bottom before the pages fill the rest.
        bar.SendToBack()
        MyBase.OnLoad(e)
        If Pages.Count > 0 Then ShowPage(0, True)
    End Sub

    Private Sub NextClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim page As WizardPage = Pages(current)
        page.OnCloseFromNext(New PageEventArgs)
        If page.IsFinishPage Then
            FindForm().Close()
        Else
            ShowPage(current + 1, True)
        End If
    End Sub

    ''' <summary>
    ''' Shows the page at index, hiding every other control but the bar, and raises the page's
    ''' ShowFromNext or ShowFromBack after Next is enabled, so the page's handler decides.
    ''' </summary>
    Private Sub ShowPage(ByVal index As Integer, ByVal fromNext As Boolean)
        current = index
        Dim page As WizardPage = Pages(index)
        For Each c As Control In Controls
            c.Visible = c Is bar OrElse c Is page
        Next
        btnBack.Enabled = index > 0
        btnNext.Text = If(page.IsFinishPage, "Finish", "Next >")
        NextEnabled = True
        If fromNext Then page.OnShowFromNext() Else page.OnShowFromBack()
    End Sub
End Class

''' <summary>
''' One page of a Wizard.
''' </summary>
Public Class WizardPage
    Inherits Panel

    Public Property IsFinishPage As Boolean
    Public Event ShowFromNext As EventHandler
    Public Event ShowFromBack As EventHandler
    Public Event CloseFromNext(ByVal sender As Object, ByVal e As PageEventArgs)

    Friend Sub OnShowFromNext()
        RaiseEvent ShowFromNext(Me, EventArgs.Empty)
    End Sub

    Friend Sub OnShowFromBack()
        RaiseEvent ShowFromBack(Me, EventArgs.Empty)
    End Sub

    Friend Sub OnCloseFromNext(ByVal e As PageEventArgs)
        RaiseEvent CloseFromNext(Me, e)
    End Sub
End Class

Public Class PageEventArgs
    Inherits EventArgs
End Class

''' <summary>
''' A page's top band: title and description beside an image.
''' </summary>
Public Class Header
    Inherits UserControl

    Public Property Title As String
    Public Property Description As String
    Public Property Image As Image

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim bold As New Font(Font, FontStyle.Bold)
        e.Graphics.DrawString(Title, bold, Brushes.Black, 8, 8)
        e.Graphics.DrawString(Description, Font, Brushes.Black, 16, 28)
        If Image IsNot Nothing Then e.Graphics.DrawImage(Image, Width - Height, 4, Height - 8, Height - 8)
        e.Graphics.DrawLine(Pens.Gray, 0, Height - 1, Width, Height - 1)
        bold.Dispose()
    End Sub
End Class

''' <summary>
''' A welcome page: an image on the left, a title and text on the right.
''' </summary>
Public Class InfoPage
    Inherits UserControl

    Public Property Image As Image
    Public Property PageTitle As String
    Public Property PageText As String

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim left As Integer = 0
        If Image IsNot Nothing Then
            left = 164
            e.Graphics.DrawImage(Image, 0, 0, left, Height)
        End If
        Dim big As New Font(Font.FontFamily, 12, FontStyle.Bold)
        e.Graphics.DrawString(PageTitle, big, Brushes.Black, New RectangleF(left + 16, 16, Width - left - 32, 60))
        e.Graphics.DrawString(PageText, Font, Brushes.Black, New RectangleF(left + 16, 84, Width - left - 32, Height - 100))
        big.Dispose()
    End Sub
End Class
