Namespace Bridelio.Windows.ControlsTricks
Partial Class ProcessingControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents LabelRenderTarget As Bridelio.Windows.ControlsTricks.RenderLabel
    Friend WithEvents TimerSceneUpdate As System.Windows.Forms.Timer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelRenderTarget = New Bridelio.Windows.ControlsTricks.RenderLabel()
        Me.TimerSceneUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelRenderTarget
        '
        Me.LabelRenderTarget.BackColor = System.Drawing.Color.LightGray
        Me.LabelRenderTarget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRenderTarget.Location = New System.Drawing.Point(0, 0)
        Me.LabelRenderTarget.Name = "LabelRenderTarget"
        Me.LabelRenderTarget.Size = New System.Drawing.Size(140, 112)
        Me.LabelRenderTarget.TabIndex = 0
        Me.LabelRenderTarget.Text = "RENDER LABEL "
        Me.LabelRenderTarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerSceneUpdate
        '
        '
        'ProcessingControl
        '
        Me.Controls.Add(Me.LabelRenderTarget)
        Me.Name = "ProcessingControl"
        Me.Size = New System.Drawing.Size(140, 112)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
