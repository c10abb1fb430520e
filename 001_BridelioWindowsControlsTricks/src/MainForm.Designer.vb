Namespace Bridelio.Windows.ControlsTricks
    Partial Class MainForm

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Friend WithEvents linkLabelPopOffOn As System.Windows.Forms.LinkLabel
        Friend WithEvents linkLabelFullScreen As System.Windows.Forms.LinkLabel
        Friend WithEvents linkLabelAbout As System.Windows.Forms.LinkLabel
        Friend WithEvents linkLabelExit As System.Windows.Forms.LinkLabel
        Friend WithEvents label1 As System.Windows.Forms.Label
        Friend WithEvents statusBar1 As System.Windows.Forms.StatusBar
        Friend WithEvents ProcessingCtrl As ProcessingControl
        Private WithEvents labelDivider As System.Windows.Forms.Label

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
            Me.linkLabelPopOffOn = New System.Windows.Forms.LinkLabel()
            Me.linkLabelFullScreen = New System.Windows.Forms.LinkLabel()
            Me.linkLabelAbout = New System.Windows.Forms.LinkLabel()
            Me.linkLabelExit = New System.Windows.Forms.LinkLabel()
            Me.label1 = New System.Windows.Forms.Label()
            Me.labelDivider = New System.Windows.Forms.Label()
            Me.statusBar1 = New System.Windows.Forms.StatusBar()
            Me.ProcessingCtrl = New Bridelio.Windows.ControlsTricks.ProcessingControl()
            Me.SuspendLayout()
            '
            'linkLabelPopOffOn
            '
            Me.linkLabelPopOffOn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.linkLabelPopOffOn.BackColor = System.Drawing.Color.White
            Me.linkLabelPopOffOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.linkLabelPopOffOn.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.linkLabelPopOffOn.Location = New System.Drawing.Point(320, 0)
            Me.linkLabelPopOffOn.Name = "linkLabelPopOffOn"
            Me.linkLabelPopOffOn.Size = New System.Drawing.Size(40, 28)
            Me.linkLabelPopOffOn.TabIndex = 15
            Me.linkLabelPopOffOn.TabStop = True
            Me.linkLabelPopOffOn.Text = ">>>"
            Me.linkLabelPopOffOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.linkLabelPopOffOn.VisitedLinkColor = System.Drawing.Color.Blue
            '
            'linkLabelFullScreen
            '
            Me.linkLabelFullScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.linkLabelFullScreen.BackColor = System.Drawing.Color.White
            Me.linkLabelFullScreen.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.linkLabelFullScreen.Location = New System.Drawing.Point(256, 0)
            Me.linkLabelFullScreen.Name = "linkLabelFullScreen"
            Me.linkLabelFullScreen.Size = New System.Drawing.Size(64, 28)
            Me.linkLabelFullScreen.TabIndex = 14
            Me.linkLabelFullScreen.TabStop = True
            Me.linkLabelFullScreen.Text = "Full Screen"
            Me.linkLabelFullScreen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.linkLabelFullScreen.VisitedLinkColor = System.Drawing.Color.Blue
            '
            'linkLabelAbout
            '
            Me.linkLabelAbout.BackColor = System.Drawing.Color.White
            Me.linkLabelAbout.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.linkLabelAbout.Location = New System.Drawing.Point(36, 0)
            Me.linkLabelAbout.Name = "linkLabelAbout"
            Me.linkLabelAbout.Size = New System.Drawing.Size(36, 28)
            Me.linkLabelAbout.TabIndex = 9
            Me.linkLabelAbout.TabStop = True
            Me.linkLabelAbout.Text = "About"
            Me.linkLabelAbout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.linkLabelAbout.VisitedLinkColor = System.Drawing.Color.Blue
            '
            'linkLabelExit
            '
            Me.linkLabelExit.BackColor = System.Drawing.Color.White
            Me.linkLabelExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.linkLabelExit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.linkLabelExit.Location = New System.Drawing.Point(0, 0)
            Me.linkLabelExit.Name = "linkLabelExit"
            Me.linkLabelExit.Size = New System.Drawing.Size(36, 28)
            Me.linkLabelExit.TabIndex = 10
            Me.linkLabelExit.TabStop = True
            Me.linkLabelExit.Text = "Exit"
            Me.linkLabelExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.linkLabelExit.VisitedLinkColor = System.Drawing.Color.Blue
            '
            'label1
            '
            Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.label1.BackColor = System.Drawing.Color.White
            Me.label1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label1.ForeColor = System.Drawing.SystemColors.Highlight
            Me.label1.Location = New System.Drawing.Point(72, 0)
            Me.label1.Name = "label1"
            Me.label1.Size = New System.Drawing.Size(188, 28)
            Me.label1.TabIndex = 12
            Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'labelDivider
            '
            Me.labelDivider.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.labelDivider.BackColor = System.Drawing.SystemColors.Highlight
            Me.labelDivider.Location = New System.Drawing.Point(0, 28)
            Me.labelDivider.Name = "labelDivider"
            Me.labelDivider.Size = New System.Drawing.Size(368, 1)
            Me.labelDivider.TabIndex = 13
            '
            'statusBar1
            '
            Me.statusBar1.Location = New System.Drawing.Point(0, 316)
            Me.statusBar1.Name = "statusBar1"
            Me.statusBar1.Size = New System.Drawing.Size(360, 22)
            Me.statusBar1.TabIndex = 11
            '
            'ProcessingCtrl
            '
            Me.ProcessingCtrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ProcessingCtrl.Location = New System.Drawing.Point(0, 28)
            Me.ProcessingCtrl.Name = "ProcessingCtrl"
            Me.ProcessingCtrl.Size = New System.Drawing.Size(360, 288)
            Me.ProcessingCtrl.TabIndex = 17
            '
            'MainForm
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(360, 338)
            Me.Controls.Add(Me.ProcessingCtrl)
            Me.Controls.Add(Me.linkLabelPopOffOn)
            Me.Controls.Add(Me.linkLabelFullScreen)
            Me.Controls.Add(Me.linkLabelAbout)
            Me.Controls.Add(Me.linkLabelExit)
            Me.Controls.Add(Me.label1)
            Me.Controls.Add(Me.labelDivider)
            Me.Controls.Add(Me.statusBar1)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "MainForm"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Windows Forms Control Tricks (VB.NET)"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
