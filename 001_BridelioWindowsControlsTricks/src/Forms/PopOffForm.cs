using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Bridelio.Windows.ControlsTricks;

namespace Bridelio.Windows.ControlsTricks.Forms
{
	/// <summary>
	/// Tool window that hosts the processing control while it is popped off. Manual start position
	/// and TopMost let MainForm place it beside itself and keep it above.
	/// </summary>
	public class PopOffForm : System.Windows.Forms.Form
	{
		/// <summary>
		/// Fires when closing out
		/// </summary>
		public event System.EventHandler FormClosing;

		/// <summary>
		/// Collection container
		/// </summary>
		private System.ComponentModel.Container components = null;
		private ProcessingControl processControl = null;

		public PopOffForm()
		{
			InitializeComponent();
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
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(274, 224);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "PopOffForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
			this.Text = "Pop-off Toolbox View";
			this.TopMost = true;
			this.Closing += new System.ComponentModel.CancelEventHandler(this.PopOffForm_Closing);
		}

		/// <summary>
		/// Adds a processing control instance to the form
		/// </summary>
		/// <param name="processControl">ProcessControl to add</param>
		public void AddControl(ProcessingControl processControl)
		{
			this.processControl = processControl;
			// add it to contents
			Controls.Add(processControl);
			processControl.Visible = true;
			// Fill makes the control follow the tool window's size. MainForm clears Dock when it
			// takes the control back.
			processControl.Dock = DockStyle.Fill;
		}

		/// <summary>
		/// Removes the associated processing control control
		/// </summary>
		public void RemoveControl()
		{
			if (processControl == null) return;
			// This must run in Closing, before the form is disposed. Disposing a form disposes its
			// child controls, and MainForm reuses this one.
			Controls.Remove(processControl);
			processControl = null;
		}

		/// <summary>
		/// Form closing catch
		/// </summary>
		private void PopOffForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// remove the control back to the host form
			RemoveControl();
			// notify that we are closing
			if (FormClosing != null) FormClosing(this, new EventArgs());
		}
	}
}
