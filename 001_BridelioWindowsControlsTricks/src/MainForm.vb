' Moves one ProcessingCtrl between this window, a modal full-screen form and a floating pop-off
' form. For full screen, the control is taken out of this form and handed to FullScreenForm.
' ShowDialog blocks until that form closes, and then ResetControlLayout puts the control back. For
' the pop-off, a PopOffForm takes the control and sits just right of this window, following it on
' Move and Resize. When the pop-off closes, its FormClosing event brings the control home and
' resets the links. PopOffFrm being Nothing means the control is in this form.
Imports System.ComponentModel

Namespace Bridelio.Windows.ControlsTricks
    Public Class MainForm
        Inherits System.Windows.Forms.Form
        ''' <summary>
        ''' Set only while the control sits in the floating form; the FormClosing handler clears it.
        ''' </summary>
        Private WithEvents PopOffFrm As PopOffForm = Nothing
        ''' <summary>
        ''' Limits the explanatory message box to the first full-screen request.
        ''' </summary>
        Private MessagedOnce As Boolean = False

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()
        End Sub

        Private Sub linkLabelExit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabelExit.LinkClicked
            Close()
        End Sub

        Private Sub linkLabelAbout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabelAbout.LinkClicked
            Dim Form As New AboutForm
            Form.ShowDialog()
            Form.Dispose()
        End Sub

        Private Sub linkLabelFullScreen_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabelFullScreen.LinkClicked
            If Not MessagedOnce Then
                MessagedOnce = True

                Dim Message As String = "The application will now enter full screen mode. The control you see behind this" & ControlChars.CrLf
                Message &= "MessageBox will be transferred to the full screen form. Press <ESCAPE> to return."

                MessageBox.Show(Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ShowFullScreenForm()
        End Sub

        Private Sub linkLabelPopOffOn_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabelPopOffOn.LinkClicked
            ' The link text doubles as state: ">>>" means the control is at home; the text goes
            ' back to ">>>" only in the closing handler.
            If linkLabelPopOffOn.Text = ">>>" Then
                linkLabelPopOffOn.Text = "<<<"
                PopOffControl()
            Else
                AddBackControl()
            End If
        End Sub

        Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ProcessingCtrl.StartAnimation()
        End Sub

        Private Sub MainForm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
            PositionPopOffForm()
        End Sub

        Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
            PositionPopOffForm()
        End Sub

        Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
            ' Closing the pop-off here runs its FormClosing handler in this form before the main
            ' window goes away.
            If PopOffFrm IsNot Nothing Then PopOffFrm.Close()
        End Sub

        Private Sub PositionPopOffForm()
            If PopOffFrm Is Nothing Then
                Exit Sub
            End If
            Dim x As Integer, PrimWidth As Integer

            PrimWidth = Screen.PrimaryScreen.Bounds.Width

            ' Keeps the pop-off within the primary screen: Right=900, PrimWidth=1024, pop-off
            ' width 300 gives Min(910, 724) = 724.
            x = Math.Min(Right + 10, PrimWidth - PopOffFrm.Width)

            ' Adding the height of the title bar and borders lines the pop-off's top up with this
            ' form's client area.
            PopOffFrm.Location = New Point(x, Me.Top + (Me.Height - Me.ClientSize.Height))
        End Sub

        Private Sub ShowFullScreenForm()
            ProcessingCtrl.Visible = False
            ' The control must leave this form before FullScreenForm takes it; it stays hidden
            ' until ResetControlLayout shows it again.
            Controls.Remove(ProcessingCtrl)
            Dim Form As New FullScreenForm(ProcessingCtrl)
            Form.ShowDialog()
            ResetControlLayout()
            ' Disposed only once the control is back in this form.
            Form.Dispose()
        End Sub

        Private Sub PopOffControl()
            If PopOffFrm IsNot Nothing Then
                Exit Sub
            End If
            ' The guard above allows at most one pop-off at a time.
            PopOffFrm = New PopOffForm
            PopOffFrm.AddControl(ProcessingCtrl)
            PositionPopOffForm()
            PopOffFrm.Show()
            ' Full screen stays disabled while the control belongs to the pop-off form.
            linkLabelFullScreen.Enabled = False
        End Sub

        Private Sub AddBackControl()
            If PopOffFrm Is Nothing Then Exit Sub
            PopOffFrm.Close()
        End Sub

        Private Sub ResetControlLayout()
            'restore original layout
            ProcessingCtrl.Dock = DockStyle.None
            ' Dock is cleared first because PopOffForm sets Fill; the four anchors let the control
            ' stretch as this form resizes.
            ProcessingCtrl.Anchor = CType(AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top, AnchorStyles)
            ProcessingCtrl.Location = New Point(0, labelDivider.Bottom)
            ' Fills the band between the divider and the status bar.
            ProcessingCtrl.Size = New Size(ClientSize.Width, statusBar1.Top - labelDivider.Bottom)
            Controls.Add(ProcessingCtrl)
            ProcessingCtrl.Visible = True
        End Sub

        Private Sub PopOffForm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopOffFrm.FormClosing
            PopOffFrm = Nothing
            linkLabelPopOffOn.Text = ">>>"
            linkLabelFullScreen.Enabled = True
            ' PopOffForm has already removed the control by the time this runs, so it can be added
            ' here again.
            ResetControlLayout()
        End Sub
    End Class
End Namespace
