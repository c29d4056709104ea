/*
 * A fixed dialog that shows status text, a progress bar, the transfer rate and the time remaining,
 * with a Cancel button that only sets a flag. Callers push display values through the write
 * properties and poll AbortRequested to learn of a cancel. The control box is hidden, so Cancel is
 * the only built-in control. Clear resets the text, the bar and the flag so the form can be
 * reused.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace SOLROTIA.Update
{
	#region frmUpdateStatus Class
	/// <summary>
	/// The frmUpdateStatus class provides a small window used to indicate
	/// the status of an update or download.  It provides
	/// the ability to abort the process.
	/// </summary>
	public class frmUpdateStatus : System.Windows.Forms.Form
	{
		//===========================================================
		//	Class Variables
		//===========================================================
        private bool _AbortRequested = false;
		private System.Windows.Forms.Label lblStatus;
		private System.Windows.Forms.Label lblProgress;
		private System.Windows.Forms.ProgressBar pgbrProgress;
		private System.Windows.Forms.Label lblStatusText;
		private System.Windows.Forms.Button btnCancel;
		private System.Windows.Forms.Label lblTransferRate;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label lblRate;
		private System.Windows.Forms.Label lblRemaining;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		//===========================================================
		//	Class Initialization
		//===========================================================
		/// <summary>
		/// frmUpdateStatus constructor
		/// </summary>
		public frmUpdateStatus()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only managed components are released when disposing is true; base.Dispose runs in
			// both cases.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		//===========================================================
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		//===========================================================
		private void InitializeComponent()
		{
			this.lblStatus = new System.Windows.Forms.Label();
			this.lblProgress = new System.Windows.Forms.Label();
			this.pgbrProgress = new System.Windows.Forms.ProgressBar();
			this.lblStatusText = new System.Windows.Forms.Label();
			this.btnCancel = new System.Windows.Forms.Button();
			this.lblTransferRate = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.lblRate = new System.Windows.Forms.Label();
			this.lblRemaining = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// lblStatus
			// 
			this.lblStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lblStatus.Location = new System.Drawing.Point(8, 24);
			this.lblStatus.Name = "lblStatus";
			this.lblStatus.Size = new System.Drawing.Size(56, 16);
			this.lblStatus.TabIndex = 1;
			this.lblStatus.Text = "Status:";
			// 
			// lblProgress
			// 
			this.lblProgress.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lblProgress.Location = new System.Drawing.Point(8, 64);
			this.lblProgress.Name = "lblProgress";
			this.lblProgress.Size = new System.Drawing.Size(56, 16);
			this.lblProgress.TabIndex = 3;
			this.lblProgress.Text = "Progress:";
			// 
			// pgbrProgress
			// 
			this.pgbrProgress.Location = new System.Drawing.Point(80, 56);
			this.pgbrProgress.Name = "pgbrProgress";
			this.pgbrProgress.Size = new System.Drawing.Size(304, 24);
			this.pgbrProgress.TabIndex = 4;
			// 
			// lblStatusText
			// 
			this.lblStatusText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblStatusText.Location = new System.Drawing.Point(80, 16);
			this.lblStatusText.Name = "lblStatusText";
			this.lblStatusText.Size = new System.Drawing.Size(304, 24);
			this.lblStatusText.TabIndex = 2;
			this.lblStatusText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// btnCancel
			// 
			this.btnCancel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.btnCancel.Location = new System.Drawing.Point(296, 120);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new System.Drawing.Size(88, 32);
			this.btnCancel.TabIndex = 5;
			this.btnCancel.Text = "Cancel";
			this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
			// 
			// lblTransferRate
			// 
			this.lblTransferRate.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lblTransferRate.Location = new System.Drawing.Point(8, 104);
			this.lblTransferRate.Name = "lblTransferRate";
			this.lblTransferRate.Size = new System.Drawing.Size(88, 16);
			this.lblTransferRate.TabIndex = 6;
			this.lblTransferRate.Text = "Transfer Rate:";
			// 
			// label1
			// 
			this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label1.Location = new System.Drawing.Point(8, 136);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(96, 16);
			this.label1.TabIndex = 7;
			this.label1.Text = "Time Remaining:";
			// 
			// lblRate
			// 
			this.lblRate.Location = new System.Drawing.Point(112, 104);
			this.lblRate.Name = "lblRate";
			this.lblRate.Size = new System.Drawing.Size(104, 16);
			this.lblRate.TabIndex = 8;
			// 
			// lblRemaining
			// 
			this.lblRemaining.Location = new System.Drawing.Point(112, 136);
			this.lblRemaining.Name = "lblRemaining";
			this.lblRemaining.Size = new System.Drawing.Size(100, 16);
			this.lblRemaining.TabIndex = 9;
			// 
			// frmUpdateStatus
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(392, 160);
			this.ControlBox = false;
			this.Controls.Add(this.lblRemaining);
			this.Controls.Add(this.lblRate);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.lblTransferRate);
			this.Controls.Add(this.btnCancel);
			this.Controls.Add(this.lblStatusText);
			this.Controls.Add(this.pgbrProgress);
			this.Controls.Add(this.lblProgress);
			this.Controls.Add(this.lblStatus);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Name = "frmUpdateStatus";
			this.Text = "Update Status";
			this.ResumeLayout(false);

		}
		#endregion
		
		#region Class Properties
		//===========================================================
		//	Class Properties
		//===========================================================
		public bool AbortRequested
		{
			// Read-only: set by Cancel and cleared only by Clear.
			get { return _AbortRequested; }
		}

		/// <summary>
		/// The status string
		/// </summary>
		public string Status
		{
			get { return lblStatusText.Text; }
			set { lblStatusText.Text = value; }
		}

		/// <summary>
		/// The amount completed so far.  This will usually be a percentage
		/// complete value.
		/// </summary>
		public int Progress
		{
			get { return pgbrProgress.Value; }
			// The value goes straight to ProgressBar.Value, which throws
			// ArgumentOutOfRangeException outside Minimum..Maximum (0 to 100 by default).
			set { pgbrProgress.Value = value; }
		}

		public string TimeRemaining
		{
			// Write-only; takes already formatted text, such as the hh:mm:ss string from
			// Downloader.TimeRemaining.
			set { lblRemaining.Text = value; }
		}

		public string TransferRate
		{
			set { lblRate.Text = value; }
		}
		
		#endregion

		//===========================================================
		//	Public Methods
		//===========================================================
		public void Clear()
		{
			Status = "";
			// Resets the flag too, so a cancel from an earlier run does not carry over.
			Progress = 0;
			_AbortRequested = false;
		}

		//===========================================================
		//	Private Methods
		//===========================================================
		private void btnCancel_Click(object sender, System.EventArgs e)
		{
			// Only records the request; the form stays open until the caller reacts.
			_AbortRequested = true;
		}
	}
	#endregion
}
