Namespace Bridelio.Windows.ControlsTricks
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents labelCopyright As System.Windows.Forms.Label
    Friend WithEvents linkLabelEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents linkLabelUB As System.Windows.Forms.LinkLabel
    Friend WithEvents labelDesc2 As System.Windows.Forms.Label
    Friend WithEvents labelDescription As System.Windows.Forms.Label
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents labelTitle As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labelCopyright = New System.Windows.Forms.Label()
        Me.linkLabelEmail = New System.Windows.Forms.LinkLabel()
        Me.linkLabelUB = New System.Windows.Forms.LinkLabel()
        Me.labelDesc2 = New System.Windows.Forms.Label()
        Me.labelDescription = New System.Windows.Forms.Label()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.labelTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'labelCopyright
        '
        Me.labelCopyright.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.labelCopyright.Location = New System.Drawing.Point(8, 232)
        Me.labelCopyright.Name = "labelCopyright"
        Me.labelCopyright.Size = New System.Drawing.Size(300, 16)
        Me.labelCopyright.TabIndex = 14
        Me.labelCopyright.Text = "Copyright (C) 2004 Sample Author"
        Me.labelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'linkLabelEmail
        '
        Me.linkLabelEmail.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.linkLabelEmail.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkLabelEmail.Location = New System.Drawing.Point(8, 56)
        Me.linkLabelEmail.Name = "linkLabelEmail"
        Me.linkLabelEmail.Size = New System.Drawing.Size(300, 16)
        Me.linkLabelEmail.TabIndex = 13
        Me.linkLabelEmail.TabStop = True
        Me.linkLabelEmail.Text = "author@company.example"
        Me.linkLabelEmail.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.linkLabelEmail.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'linkLabelUB
        '
        Me.linkLabelUB.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.linkLabelUB.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkLabelUB.Location = New System.Drawing.Point(8, 172)
        Me.linkLabelUB.Name = "linkLabelUB"
        Me.linkLabelUB.Size = New System.Drawing.Size(300, 16)
        Me.linkLabelUB.TabIndex = 12
        Me.linkLabelUB.TabStop = True
        Me.linkLabelUB.Text = "http://www.company.example"
        Me.linkLabelUB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.linkLabelUB.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'labelDesc2
        '
        Me.labelDesc2.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.labelDesc2.Location = New System.Drawing.Point(8, 136)
        Me.labelDesc2.Name = "labelDesc2"
        Me.labelDesc2.Size = New System.Drawing.Size(300, 32)
        Me.labelDesc2.TabIndex = 11
        Me.labelDesc2.Text = "For more .NET programs and goodies, visit the author's company's website:"
        '
        'labelDescription
        '
        Me.labelDescription.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.labelDescription.Location = New System.Drawing.Point(8, 88)
        Me.labelDescription.Name = "labelDescription"
        Me.labelDescription.Size = New System.Drawing.Size(300, 40)
        Me.labelDescription.TabIndex = 10
        Me.labelDescription.Text = "This application demonstrates sharing a user control between several forms as wel" & _
                    "l as some more mainstream Windows Forms Control tricks."
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonOK.Location = New System.Drawing.Point(124, 200)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.TabIndex = 9
        Me.buttonOK.Text = "&OK"
        '
        'labelTitle
        '
        Me.labelTitle.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.labelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTitle.Location = New System.Drawing.Point(4, 4)
        Me.labelTitle.Name = "labelTitle"
        Me.labelTitle.Size = New System.Drawing.Size(316, 32)
        Me.labelTitle.TabIndex = 8
        Me.labelTitle.Text = "Windows Forms Control Tricks"
        Me.labelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AboutForm
        '
        Me.AcceptButton = Me.buttonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.buttonOK
        Me.ClientSize = New System.Drawing.Size(324, 258)
        Me.Controls.Add(Me.labelCopyright)
        Me.Controls.Add(Me.linkLabelEmail)
        Me.Controls.Add(Me.linkLabelUB)
        Me.Controls.Add(Me.labelDesc2)
        Me.Controls.Add(Me.labelDescription)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.labelTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Windows Forms Control Tricks - [About]"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
