/*
 * A dialog that lists the basins of the given table for multiple selection and sets its result to
 * OK when Update is pressed. The caller then reads the chosen basin ids through GetSelectedItems,
 * which takes the first column of each selected row.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using RaldaNor.DB_Structure;

namespace RaldaNor.UpdateDialogs
{
	/// <summary>
	/// Dialog for choosing the basins to update.
	/// </summary>
	public class Bsup : System.Windows.Forms.Form
	{
		private System.Windows.Forms.ListBox listBox1;
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Label label1;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public Bsup(DataTable dt2)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// The table must carry NomeBacia and BaciaID columns for these members to bind.
			this.listBox1.DisplayMember = "NomeBacia";
			this.listBox1.ValueMember = "BaciaID";
			this.listBox1.DataSource = dt2;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Bsup));
			this.listBox1 = new System.Windows.Forms.ListBox();
			this.button1 = new System.Windows.Forms.Button();
			this.label1 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// listBox1
			// 
			this.listBox1.Location = new System.Drawing.Point(16, 40);
			this.listBox1.Name = "listBox1";
			this.listBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple;
			this.listBox1.Size = new System.Drawing.Size(232, 225);
			this.listBox1.TabIndex = 0;
			// 
			// button1
			// 
			this.button1.Location = new System.Drawing.Point(96, 280);
			this.button1.Name = "button1";
			this.button1.Size = new System.Drawing.Size(64, 24);
			this.button1.TabIndex = 1;
			this.button1.Text = "UpDate";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(64, 8);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(152, 24);
			this.label1.TabIndex = 2;
			this.label1.Text = "Select Basin to update";
			// 
			// Bsup
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(264, 310);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.label1,
																		  this.button1,
																		  this.listBox1});
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "Bsup";
			this.Text = "Bsup";
			this.ResumeLayout(false);

		}
		#endregion

      

        private void button1_Click(object sender, System.EventArgs e)
        {
			// Setting DialogResult closes a form shown with ShowDialog and reports OK to the
			// caller.
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
        }

        public ArrayList GetSelectedItems()
        {
			ArrayList mycol = new ArrayList();
			if(this.listBox1.SelectedItems.Count>0)
			{
				foreach(DataRowView rsw in this.listBox1.SelectedItems)
				{
					// This reads column 0 rather than the ValueMember, so the table's first column
					// must hold int ids; any other type throws on the cast.
					mycol.Add((int)rsw.Row.ItemArray[0]);
				}
			
			}
			return mycol;
        }

		
	}
}
