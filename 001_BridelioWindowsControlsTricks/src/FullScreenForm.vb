' Shows one ProcessingControl across the whole primary screen. The constructor docks the given
' control to fill the form and sizes the form to the screen bounds, and pressing Escape closes it
' with an OK result.
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Bridelio.Windows.ControlsTricks
    Public Class FullScreenForm

        Public Sub New(ByVal ProcessControl As ProcessingControl)

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            AddControl(ProcessControl)

            Me.Location = New Point(0, 0)
            Me.Size = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        End Sub

        Private hostedControl As ProcessingControl = Nothing

        Private Sub AddControl(ByVal control As ProcessingControl)
            ' Enforces the single-control rule, so a second call throws instead of stacking
            ' controls.
            If hostedControl IsNot Nothing Then
                Throw New Exception("Cannot add two controls at one time.")
            End If

            hostedControl = control
            hostedControl.Dock = DockStyle.Fill
            Me.Controls.Add(hostedControl)
            hostedControl.Visible = True
        End Sub

        Private Sub FullScreenForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            If e.KeyCode = Keys.Escape Then
                e.Handled = True
                ' A ShowDialog caller reads this OK result once the form closes.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End Sub

    End Class
End Namespace
