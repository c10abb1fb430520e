' Hosts the ProcessingControl in a separate window, filling its client area. When the window is
' closing, it first detaches the control and then raises its own FormClosing event with plain
' EventArgs. The listener can therefore re-add the control elsewhere.
Imports System.ComponentModel

Namespace Bridelio.Windows.ControlsTricks
    Public Class PopOffForm

        Inherits System.Windows.Forms.Form

        Public Event FormClosing As EventHandler
        Private ProcessingCtrl As ProcessingControl

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        Public Sub AddControl(ByVal Ctrl As ProcessingControl)
            ProcessingCtrl = Ctrl
            Controls.Add(Ctrl)
            Ctrl.Visible = True
            ' Fill makes the control track this form's size; MainForm's ResetControlLayout undoes
            ' this.
            Ctrl.Dock = DockStyle.Fill
        End Sub

        Public Sub RemoveControl()
            ' A second call, or a call before AddControl, does nothing.
            If ProcessingCtrl Is Nothing Then
                Exit Sub
            End If
            Controls.Remove(ProcessingCtrl)
            ProcessingCtrl = Nothing
        End Sub

        Private Sub PopOffForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
            ' Detaching before raising the event means the control is no longer a child here when
            ' the handler adds it to another form.
            RemoveControl()
            RaiseEvent FormClosing(Me, New EventArgs)
        End Sub
    End Class
End Namespace
