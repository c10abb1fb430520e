/*
 * Runs a window that hosts one animated ProcessingControl and can move that same control into an
 * always-on-top side window or into a modal full-screen form, then put it back. The pop-off state
 * is kept in the popOffForm field and mirrored by the ">>>"/"<<<" link text. The Full Screen link
 * stays disabled while the control is popped off. When the side window closes, it detaches the
 * control and raises its FormClosing event. The handler here then clears the state and calls
 * ResetControlLayout to dock the control back into this form.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Bridelio.Windows.ControlsTricks;

namespace Bridelio.Windows.ControlsTricks.Forms
{
	/// <summary>
	/// Primary form demonstrating use of ProcessingControl
	/// </summary>
	public class MainForm : System.Windows.Forms.Form
	{
		private System.Windows.Forms.StatusBar statusBar1;
		private System.Windows.Forms.Label labelDivider;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.LinkLabel linkLabelExit;
		private System.Windows.Forms.LinkLabel linkLabelAbout;
		/// <summary>
		/// The single control instance that is reparented between this form, the pop-off form and
		/// the full-screen form.
		/// </summary>
		private Bridelio.Windows.ControlsTricks.ProcessingControl processingControl;
		private System.Windows.Forms.LinkLabel linkLabelFullScreen;
		private System.Windows.Forms.LinkLabel linkLabelPopOffOn;
		private System.ComponentModel.Container components = null;
		// pop-off form
		private PopOffForm popOffForm = null;
		/// <summary>
		/// Set after the first Full Screen click, so the explanatory message box appears only once
		/// per MainForm instance.
		/// </summary>
		private bool messagedOnce = false;

		/// <summary> 
		/// Constructor
		/// </summary>
		public MainForm()
		{
			InitializeComponent();
		}

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.Run(new MainForm());
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if ( components != null )
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(MainForm));
			this.processingControl = new Bridelio.Windows.ControlsTricks.ProcessingControl();
			this.statusBar1 = new System.Windows.Forms.StatusBar();
			this.labelDivider = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.linkLabelExit = new System.Windows.Forms.LinkLabel();
			this.linkLabelAbout = new System.Windows.Forms.LinkLabel();
			this.linkLabelFullScreen = new System.Windows.Forms.LinkLabel();
			this.linkLabelPopOffOn = new System.Windows.Forms.LinkLabel();
			this.SuspendLayout();
			// processingControl
			this.processingControl.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			this.processingControl.Location = new System.Drawing.Point(0, 28);
			this.processingControl.Name = "processingControl";
			this.processingControl.Size = new System.Drawing.Size(360, 288);
			this.processingControl.TabIndex = 3;
			// statusBar1
			this.statusBar1.Location = new System.Drawing.Point(0, 316);
			this.statusBar1.Name = "statusBar1";
			this.statusBar1.Size = new System.Drawing.Size(360, 22);
			this.statusBar1.TabIndex = 4;
			// labelDivider
			this.labelDivider.Anchor = ( AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right );
			this.labelDivider.BackColor = System.Drawing.SystemColors.Highlight;
			this.labelDivider.Location = new System.Drawing.Point(0, 28);
			this.labelDivider.Name = "labelDivider";
			this.labelDivider.Size = new System.Drawing.Size(368, 1);
			this.labelDivider.TabIndex = 6;
			// label1
			this.label1.Anchor = ( AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right );
			this.label1.BackColor = System.Drawing.Color.White;
			this.label1.Cursor = System.Windows.Forms.Cursors.Hand;
			this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label1.ForeColor = System.Drawing.SystemColors.Highlight;
			this.label1.Location = new System.Drawing.Point(72, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(188, 28);
			this.label1.TabIndex = 5;
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// linkLabelExit
			this.linkLabelExit.BackColor = System.Drawing.Color.White;
			this.linkLabelExit.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.linkLabelExit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.linkLabelExit.Location = new System.Drawing.Point(0, 0);
			this.linkLabelExit.Name = "linkLabelExit";
			this.linkLabelExit.Size = new System.Drawing.Size(36, 28);
			this.linkLabelExit.TabIndex = 2;
			this.linkLabelExit.TabStop = true;
			this.linkLabelExit.Text = "Exit";
			this.linkLabelExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.linkLabelExit.VisitedLinkColor = System.Drawing.Color.Blue;
			this.linkLabelExit.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabelExit_LinkClicked);
			// linkLabelAbout
			this.linkLabelAbout.BackColor = System.Drawing.Color.White;
			this.linkLabelAbout.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.linkLabelAbout.Location = new System.Drawing.Point(36, 0);
			this.linkLabelAbout.Name = "linkLabelAbout";
			this.linkLabelAbout.Size = new System.Drawing.Size(36, 28);
			this.linkLabelAbout.TabIndex = 1;
			this.linkLabelAbout.TabStop = true;
			this.linkLabelAbout.Text = "About";
			this.linkLabelAbout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.linkLabelAbout.VisitedLinkColor = System.Drawing.Color.Blue;
			this.linkLabelAbout.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabelAbout_LinkClicked);
			// linkLabelFullScreen
			this.linkLabelFullScreen.Anchor = ( AnchorStyles.Top | AnchorStyles.Right );
			this.linkLabelFullScreen.BackColor = System.Drawing.Color.White;
			this.linkLabelFullScreen.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.linkLabelFullScreen.Location = new System.Drawing.Point(256, 0);
			this.linkLabelFullScreen.Name = "linkLabelFullScreen";
			this.linkLabelFullScreen.Size = new System.Drawing.Size(64, 28);
			this.linkLabelFullScreen.TabIndex = 7;
			this.linkLabelFullScreen.TabStop = true;
			this.linkLabelFullScreen.Text = "Full Screen";
			this.linkLabelFullScreen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.linkLabelFullScreen.VisitedLinkColor = System.Drawing.Color.Blue;
			this.linkLabelFullScreen.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabelFullScreen_LinkClicked);
			// linkLabelPopOffOn
			this.linkLabelPopOffOn.Anchor = ( AnchorStyles.Top | AnchorStyles.Right );
			this.linkLabelPopOffOn.BackColor = System.Drawing.Color.White;
			this.linkLabelPopOffOn.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.linkLabelPopOffOn.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.linkLabelPopOffOn.Location = new System.Drawing.Point(320, 0);
			this.linkLabelPopOffOn.Name = "linkLabelPopOffOn";
			this.linkLabelPopOffOn.Size = new System.Drawing.Size(40, 28);
			this.linkLabelPopOffOn.TabIndex = 8;
			this.linkLabelPopOffOn.TabStop = true;
			this.linkLabelPopOffOn.Text = ">>>";
			this.linkLabelPopOffOn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.linkLabelPopOffOn.VisitedLinkColor = System.Drawing.Color.Blue;
			this.linkLabelPopOffOn.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabelPopOffOn_LinkClicked);
			// MainForm
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ClientSize = new System.Drawing.Size(360, 338);
			this.Controls.Add(this.linkLabelPopOffOn);
			this.Controls.Add(this.linkLabelFullScreen);
			this.Controls.Add(this.linkLabelAbout);
			this.Controls.Add(this.linkLabelExit);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.labelDivider);
			this.Controls.Add(this.statusBar1);
			this.Controls.Add(this.processingControl);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "MainForm";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Windows Forms Control Tricks (C#)";
			this.Resize += new System.EventHandler(this.MainForm_Resize);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.MainForm_Closing);
			this.Load += new System.EventHandler(this.MainForm_Load);
			this.Move += new System.EventHandler(this.MainForm_Move);
			this.ResumeLayout(false);

		}

		private void MainForm_Load(object sender, System.EventArgs e)
		{
			// start the processing control
			processingControl.StartAnimation();
		}

		private void linkLabelAbout_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// A form shown with ShowDialog is not disposed when it closes, so it is disposed
			// explicitly after the dialog returns.
			AboutForm aboutForm = new AboutForm();
			aboutForm.ShowDialog();
			aboutForm.Dispose();
		}

		private void linkLabelExit_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// close the app
			Close();
		}

		private void MainForm_Move(object sender, System.EventArgs e)
		{
			// make sure form moves too
			PositionPopOffForm();
		}

		private void MainForm_Resize(object sender, System.EventArgs e)
		{
			// make sure form resizes/moves too
			PositionPopOffForm();
		}

		/// <summary>
		/// The link text itself serves as the state flag: "&gt;&gt;&gt;" means the control is
		/// docked here, "&lt;&lt;&lt;" means it is popped off.
		/// </summary>
		private void linkLabelPopOffOn_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// pop off or add back depending on state
			if (linkLabelPopOffOn.Text == ">>>")
			{
				// set state to add back
				linkLabelPopOffOn.Text = "<<<";
				// pop it off
				PopOffControl();
			}
			else
			{
				// add it back on
				AddBackControl();
			}
		}

		private void linkLabelFullScreen_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// message
			if (!messagedOnce)
			{
				messagedOnce = true;
				string message = "The application will now enter full screen mode. The control you see behind this\n" +
					"MessageBox will be transferred to the full screen form. Press <ESCAPE> to return.";
				MessageBox.Show(message, Text, MessageBoxButtons.OK, MessageBoxIcon.Information); 
			}
			ShowFullScreenForm();
		}

		private void MainForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// close popoff form if it is open
			if (popOffForm != null) popOffForm.Close();
		}

		#region Pop-off Form Stuff

		/// <summary>
		/// Creats a pop off form
		/// </summary>
		private void PopOffControl()
		{
			// Guards against creating a second side window while one is already open.
			if (popOffForm != null) return;
			// create the form and attach event handlers
			popOffForm = new PopOffForm();
			// PopOffForm raises this event after it has removed the control, so the handler can
			// safely re-add it here.
			popOffForm.FormClosing += new System.EventHandler(popOffForm_FormClosing);
			// add the control
			popOffForm.AddControl(processingControl);
			// put it on top of the main form flush right
			PositionPopOffForm();
			// show the form
			popOffForm.Show();
			// disable another control for the sake of selfishness
			linkLabelFullScreen.Enabled = false;
		}

		/// <summary>
		/// Adds the processing control back and closes the form
		/// </summary>
		private void AddBackControl()
		{
			// Does nothing if no side window is open; closing the window triggers
			// popOffForm_FormClosing, which restores the layout.
			if (popOffForm == null) return;
			// just ask it to close
			popOffForm.Close();
			popOffForm = null;
		}

		/// <summary>
		/// Sets the form location
		/// </summary>
		private void PositionPopOffForm()
		{
			if (popOffForm != null)
			{
				int screenWidth = Screen.PrimaryScreen.Bounds.Width;
				// Places the window 10 pixels right of this form but clamps it to the primary
				// screen, e.g. Right 900, screen 1024, width 280 gives min(910, 744) = 744.
				int x = Math.Min(Right + 10, screenWidth - popOffForm.Width);
				// Height minus ClientSize.Height is the title-bar-and-border height, so the side
				// window lines up with this form's client area, e.g. Top 100, 376 - 338 gives y =
				// 138.
				popOffForm.Location = new Point(x, Top + (Height - ClientSize.Height));
			}
		}

		/// <summary>
		/// Removes the popOffForm instance
		/// </summary>
		private void popOffForm_FormClosing(object sender, System.EventArgs e)
		{
			// clear the popoff form instance
			popOffForm = null;
			// reset the button
			linkLabelPopOffOn.Text = ">>>";
			// enable the other buton
			linkLabelFullScreen.Enabled = true;
			// try and readd the control
			ResetControlLayout();
		}

		#endregion

		private void ResetControlLayout()
		{
			// revet to normal form layout
			processingControl.Dock = DockStyle.None;
			processingControl.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			processingControl.Location = new Point(0, labelDivider.Bottom);
			// Fills the gap between the divider and the status bar, e.g. 316 - 29 = 287 pixels
			// high at the designer layout.
			processingControl.Size = new Size(ClientSize.Width, statusBar1.Top - labelDivider.Bottom);
			// Adding the control to this form's Controls reparents it from whichever form held it.
			Controls.Add(processingControl);
			processingControl.Visible = true;
		}

		private void ShowFullScreenForm()
		{
			// hide the control
			processingControl.Visible = false;
			// remove it from form contents
			Controls.Remove(processingControl);

			// create new form and add control
			FullScreenForm hostForm = new FullScreenForm(processingControl);
			// ShowDialog blocks until the full-screen form closes, so the control is re-added only
			// afterwards.
			hostForm.ShowDialog();

			// reset the layout 
			ResetControlLayout();
			// disposed only once the control is back in this form
			hostForm.Dispose();
		}
	}
}
