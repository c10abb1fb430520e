Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Bridelio.Windows.ControlsTricks
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives each edition's main window under Xvfb as a user would: a link's click raises its
''' LinkClicked, and modal dialogs are answered by a timer that ticks inside their message loop.
''' </summary>
Public Class ControlsTricksTests

    ''' <summary>
    ''' Each row runs every theory once: the main form type of one edition and the name its
    ''' processing control carries in that edition.
    ''' </summary>
    Public Shared ReadOnly Editions As New TheoryData(Of Type, String) From {
        {GetType(MainForm), "ProcessingCtrl"},
        {GetType(Forms.MainForm), "processingControl"}
    }

    ''' <summary>
    ''' Searches child controls at every depth and takes the first match. No match makes the index
    ''' throw, and a match of the wrong type makes the cast throw, so a missing control fails the
    ''' test at once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Click(form As Form, name As String)
        Dim link = Find(Of LinkLabel)(form, name)
        ' Invoking the protected OnLinkClicked with the label's first link raises LinkClicked the
        ' same way a user's click would, with no mouse input or focus needed. It returns only
        ' after the handlers finish, including any modal dialog they show.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Clicks the link and hands each form that opens meanwhile to onOpen; returns those forms.
    ''' </summary>
    Private Shared Function ClickAnswering(form As Form, name As String, onOpen As Action(Of Form)) As List(Of Form)
        Dim opened As New List(Of Form)
        ' Snapshot of the forms open before the click, so only forms that appear later are handed
        ' on.
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        ' A Windows Forms timer ticks on the UI thread through the message loop, so it keeps
        ' ticking inside a modal dialog's loop while Click has not yet returned. Once the click
        ' returns, the Using disposes the timer without pumping, so only forms that appear while
        ' messages are being pumped during the click are seen.
        Using answer As New Timer With {.Interval = 50}
            AddHandler answer.Tick,
                Sub()
                    ' ToList copies the new forms first, because onOpen may close one and change
                    ' OpenForms during the loop.
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(o) Not known.Contains(o)).ToList()
                        ' The form is marked known before onOpen runs, so a later tick never hands
                        ' over the same form again while it is still closing.
                        known.Add(f)
                        opened.Add(f)
                        onOpen(f)
                    Next
                End Sub
            answer.Start()
            Click(form, name)
        End Using
        Return opened
    End Function

    Private Shared Sub WithMainForm(formType As Type, controlName As String, job As Action(Of Form, ProcessingControl))
        ' Needs a public parameterless constructor on the form type.
        Dim form = CType(Activator.CreateInstance(formType), Form)
        Try
            form.Show()
            ' Processes the messages queued by Show (load, layout, first paint) before the job
            ' inspects the form.
            Application.DoEvents()
            job(form, Find(Of ProcessingControl)(form, controlName))
        Finally
            ' A failed job may leave a pop-off open: nothing stays for the next test.
            form.Dispose()
            ' ToList is needed because disposing a form removes it from OpenForms.
            For Each openForm In Application.OpenForms.Cast(Of Form).ToList()
                openForm.Dispose()
            Next
        End Try
    End Sub

    ''' <summary>
    ''' The control is back in the main form, under the divider and as high as the gap above the
    ''' status bar.
    ''' </summary>
    Private Shared Sub AssertControlHome(form As Form, control As ProcessingControl)
        Dim divider = Find(Of Label)(form, "labelDivider")
        Assert.Same(form, control.Parent)
        Assert.True(control.Visible)
        Assert.Equal(DockStyle.None, control.Dock)
        ' For example, a divider bottom of 40, a status bar top of 400 and a client width of 600
        ' give bounds (0, 40, 600, 360).
        Assert.Equal(New Rectangle(0, divider.Bottom, form.ClientSize.Width, Find(Of Control)(form, "statusBar1").Top - divider.Bottom), control.Bounds)
        Assert.Equal(">>>", Find(Of LinkLabel)(form, "linkLabelPopOffOn").Text)
        Assert.True(Find(Of LinkLabel)(form, "linkLabelFullScreen").Enabled)
    End Sub

    <Theory, MemberData(NameOf(Editions))>
    Public Sub StartRunsTheAnimationAndEachStepDrawsASegment(formType As Type, controlName As String)
        WithMainForm(formType, controlName,
            Sub(form, control)
                ' The timer is reached through a non-public property. It is already enabled after
                ' showing the form, with no click.
                Dim timer = CType(GetType(ProcessingControl).GetProperty("TimerSceneUpdate", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(control), Timer)
                Assert.True(timer.Enabled)

                ' Each step draws a segment from where the walk stands, 3 to 49 pixels long.
                Dim lastPosition = GetType(ProcessingControl).GetField("LastPosition", BindingFlags.Instance Or BindingFlags.NonPublic)
                ' The position is read before drawing, since PaintNextStep moves LastPosition to
                ' the segment's far end.
                Dim start = CType(lastPosition.GetValue(control), Point)
                Using picture As New Bitmap(800, 600), g = Graphics.FromImage(picture)
                    control.PaintNextStep(g)
                    Dim finish = CType(lastPosition.GetValue(control), Point)
                    Assert.InRange(Math.Sqrt((finish.X - start.X) ^ 2 + (finish.Y - start.Y) ^ 2), 2, 50)
                    ' A new 32-bit ARGB bitmap starts fully transparent, so alpha 200 at the
                    ' integer midpoint proves a stroke was drawn between the two points.
                    Assert.Equal(200, picture.GetPixel((start.X + finish.X) \ 2, (start.Y + finish.Y) \ 2).A)
                End Using
            End Sub)
    End Sub

    <Theory, MemberData(NameOf(Editions))>
    Public Sub AboutOpensTheAboutBox(formType As Type, controlName As String)
        WithMainForm(formType, controlName,
            Sub(form, control)
                ' The About box is modal and is answered by closing it. Single also checks that
                ' nothing else opened.
                Dim opened = ClickAnswering(form, "linkLabelAbout", Sub(f) f.Close())
                Assert.IsType(Of AboutForm)(Assert.Single(opened))
            End Sub)
    End Sub

    <Theory, MemberData(NameOf(Editions))>
    Public Sub FullScreenHandsTheControlOverUntilEscape(formType As Type, controlName As String)
        WithMainForm(formType, controlName,
            Sub(form, control)
                ' The full-screen window is answered with Escape through its protected OnKeyDown.
                ' Any other form must be the notice box titled like the main form, and is closed.
                Dim escape As Action(Of Form) =
                    Sub(f)
                        If TypeOf f Is FullScreenForm Then
                            Assert.Same(f, control.Parent)
                            Assert.True(f.Bounds.Contains(Screen.PrimaryScreen.Bounds))
                            GetType(Form).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic) _
                                .Invoke(f, {New KeyEventArgs(Keys.Escape)})
                        Else
                            Assert.Equal(form.Text, f.Text)
                            f.Close()
                        End If
                    End Sub

                ' Only the first request shows the notice box.
                Dim first = ClickAnswering(form, "linkLabelFullScreen", escape)
                ' The first request opens the notice box and then the full-screen window, in that
                ' order.
                Assert.Equal(2, first.Count)
                Assert.IsType(Of FullScreenForm)(first(1))
                AssertControlHome(form, control)

                Assert.IsType(Of FullScreenForm)(Assert.Single(ClickAnswering(form, "linkLabelFullScreen", escape)))
                AssertControlHome(form, control)
            End Sub)
    End Sub

    <Theory, MemberData(NameOf(Editions))>
    Public Sub PopOffMovesTheControlToAToolWindowBesideTheForm(formType As Type, controlName As String)
        WithMainForm(formType, controlName,
            Sub(form, control)
                ' Two passes, one per way of closing, which also proves the pop-off can be opened
                ' again after each.
                For Each closeBy In {"<<<", "the tool window"}
                    Click(form, "linkLabelPopOffOn")
                    ' Looked up by form name. If no form has that name the result is Nothing, and
                    ' the next assertion fails.
                    Dim popOff = Application.OpenForms("PopOffForm")
                    Assert.Same(popOff, control.Parent)
                    Assert.Equal("<<<", Find(Of LinkLabel)(form, "linkLabelPopOffOn").Text)
                    Assert.False(Find(Of LinkLabel)(form, "linkLabelFullScreen").Enabled)

                    form.Location = New Point(form.Left - 60, form.Top + 30)
                    ' The tool window sits 10 pixels right of the form but stays on screen. With a
                    ' screen width of 1024 and a pop-off width of 300, a form right of 700 gives
                    ' 710, and a form right of 800 gives 724.
                    Dim x = Math.Min(form.Right + 10, Screen.PrimaryScreen.Bounds.Width - popOff.Width)
                    ' Height minus client height adds the form's non-client height to its top.
                    Assert.Equal(New Point(x, form.Top + form.Height - form.ClientSize.Height), popOff.Location)

                    If closeBy = "<<<" Then Click(form, "linkLabelPopOffOn") Else popOff.Close()
                    Assert.True(popOff.IsDisposed)
                    AssertControlHome(form, control)
                Next
            End Sub)
    End Sub

    <Theory, MemberData(NameOf(Editions))>
    Public Sub ExitClosesAnOpenPopOffFirstAndTakesTheControlBack(formType As Type, controlName As String)
        WithMainForm(formType, controlName,
            Sub(form, control)
                Click(form, "linkLabelPopOffOn")
                Dim popOff = Application.OpenForms("PopOffForm")
                Dim homeAtClose As Boolean = False
                ' Records the state while Closed is raised, because the form is already disposed
                ' when Click returns.
                AddHandler form.Closed, Sub() homeAtClose = popOff.IsDisposed AndAlso control.Parent Is form

                Click(form, "linkLabelExit")
                Assert.True(form.IsDisposed)
                Assert.True(homeAtClose)
            End Sub)
    End Sub
End Class
