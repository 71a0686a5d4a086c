/*
 * A dialog that narrows stations by basin and station type, then lists the distinct parameters of
 * the selected stations so the user can pick which to update. The constructor changes the DataSet
 * passed in: it adds three named relations and inserts an "All" row with id -1 at the top of the
 * basin and type tables. Changing either combo re-filters the station view and rebuilds the
 * parameter list, while changing the station selection rebuilds only the parameter list. After OK,
 * the caller reads the chosen parameters' first-column ids through GetSelectedItems.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
namespace RaldaNor.UpdateDialogs
{
	/// <summary>
	/// Dialog for choosing the parameters to update.
	/// </summary>
	public class ParameterUpdate : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.ListBox LBParameters;
		private System.Windows.Forms.ListBox LBStations;
		private System.Windows.Forms.ComboBox CBbasins;
		private System.Windows.Forms.ComboBox CBtypes;
		private System.Data.DataView DVStation;
		private System.Data.DataView DVSParameters;
		private System.Data.DataView DVBasins;
		private System.Data.DataView DVTypes;
		private System.Data.DataSet LocalDS;
		private System.Windows.Forms.CheckBox checkBox1;
		private System.Windows.Forms.Label label5;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ParameterUpdate(DataSet MYDS)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			this.LocalDS = MYDS;
			
			DataTable MyTable = LocalDS.Tables["Parametro"];
			//
			//make relationships
			//
			//Relation betwwen Bacias and Estacao
			DataRelation myrel2 = new DataRelation("Bac", LocalDS.Tables["bacias"].Columns["baciaid"], LocalDS.Tables["estacao"].Columns["bacia"]);
			// Relation names must be unique within a DataSet, so passing the same DataSet to a
			// second dialog makes Add throw.
			LocalDS.Relations.Add(myrel2);
			
			//Relation between StationType and Estacao
			myrel2 = new DataRelation("StTypes", LocalDS.Tables["tipoestacao"].Columns["tipoestaçãoID"], LocalDS.Tables["estacao"].Columns["tipoestacao"]);
			LocalDS.Relations.Add(myrel2);
			
			//relation between Estacao and Parametro
			myrel2 = new DataRelation("Parameters", LocalDS.Tables["estacao"].Columns["myid"], LocalDS.Tables["parametro"].Columns["estacao"]);
			// rebindParameterList finds each station's parameter rows through this "Parameters"
			// relation.
			LocalDS.Relations.Add(myrel2);
			
			this.CBbasins.DisplayMember = "nomebacia";
			this.CBbasins.ValueMember = "baciaid";
			
			DataRow rwT = MYDS.Tables["bacias"].NewRow();
			// The -1 id is the "no filter" marker that BuildFilter checks for; column 0 must take
			// the id and column 1 the name.
			rwT[0] = -1; rwT[1] = "All Basins";
			MYDS.Tables["bacias"].Rows.InsertAt(rwT, 0);
			DVBasins = new DataView(MYDS.Tables["bacias"]);
			this.CBbasins.DataSource = this.DVBasins;
			
			
			
			this.CBtypes.DisplayMember = "nometipoestacao";
			this.CBtypes.ValueMember = "tipoestaçãoid";
			
			rwT = MYDS.Tables["TipoEstacao"].NewRow();
			rwT[0] = -1; rwT[1] = "All Station Types";
			MYDS.Tables["TipoEstacao"].Rows.InsertAt(rwT, 0);
			 DVTypes = new DataView(MYDS.Tables["tipoestacao"]);
			this.CBtypes.DataSource = this.DVTypes;
			
			
			
			this.LBStations.DisplayMember = "nome";
			this.LBStations.ValueMember = "myid";
			DVStation = new DataView(MYDS.Tables["estacao"]);
			rebindStationList();
			
			
			this.LBParameters.DisplayMember = "nomeparametro";
			this.LBParameters.ValueMember = "tipoparametro";
			DVSParameters = new DataView(MYDS.Tables["estacao"]);
			// No station is selected yet, so the parameter list built here starts empty.
			rebindParameterList();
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ParameterUpdate));
			this.LBParameters = new System.Windows.Forms.ListBox();
			this.label1 = new System.Windows.Forms.Label();
			this.button1 = new System.Windows.Forms.Button();
			this.CBbasins = new System.Windows.Forms.ComboBox();
			this.CBtypes = new System.Windows.Forms.ComboBox();
			this.LBStations = new System.Windows.Forms.ListBox();
			this.label2 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.label4 = new System.Windows.Forms.Label();
			this.checkBox1 = new System.Windows.Forms.CheckBox();
			this.label5 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// LBParameters
			// 
			this.LBParameters.Location = new System.Drawing.Point(16, 136);
			this.LBParameters.Name = "LBParameters";
			this.LBParameters.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple;
			this.LBParameters.Size = new System.Drawing.Size(152, 199);
			this.LBParameters.TabIndex = 0;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(16, 104);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(152, 24);
			this.label1.TabIndex = 1;
			this.label1.Text = "Select Parameters to Update";
			// 
			// button1
			// 
			this.button1.Location = new System.Drawing.Point(255, 344);
			this.button1.Name = "button1";
			this.button1.Size = new System.Drawing.Size(72, 24);
			this.button1.TabIndex = 2;
			this.button1.Text = "Update";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// CBbasins
			// 
			this.CBbasins.Location = new System.Drawing.Point(112, 16);
			this.CBbasins.Name = "CBbasins";
			this.CBbasins.Size = new System.Drawing.Size(128, 21);
			this.CBbasins.TabIndex = 3;
			this.CBbasins.Text = "cbBasins";
			this.CBbasins.SelectedIndexChanged += new System.EventHandler(this.CBbasins_SelectedIndexChanged);
			// 
			// CBtypes
			// 
			this.CBtypes.Location = new System.Drawing.Point(112, 56);
			this.CBtypes.Name = "CBtypes";
			this.CBtypes.Size = new System.Drawing.Size(128, 21);
			this.CBtypes.TabIndex = 4;
			this.CBtypes.Text = "SBTypes";
			this.CBtypes.SelectedIndexChanged += new System.EventHandler(this.CBtypes_SelectedIndexChanged);
			// 
			// LBStations
			// 
			this.LBStations.Location = new System.Drawing.Point(200, 136);
			this.LBStations.Name = "LBStations";
			this.LBStations.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple;
			this.LBStations.Size = new System.Drawing.Size(160, 199);
			this.LBStations.TabIndex = 5;
			this.LBStations.SelectedIndexChanged += new System.EventHandler(this.LBStations_SelectedIndexChanged);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(24, 64);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(80, 16);
			this.label2.TabIndex = 7;
			this.label2.Text = "Station Types";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(24, 24);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(80, 16);
			this.label3.TabIndex = 6;
			this.label3.Text = "Basins";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(248, 104);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(62, 16);
			this.label4.TabIndex = 8;
			this.label4.Text = "In Stations";
			// 
			// checkBox1
			// 
			this.checkBox1.Location = new System.Drawing.Point(18, 352);
			this.checkBox1.Name = "checkBox1";
			this.checkBox1.Size = new System.Drawing.Size(16, 16);
			this.checkBox1.TabIndex = 9;
			this.checkBox1.Text = "checkBox1";
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(37, 352);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(115, 13);
			this.label5.TabIndex = 10;
			this.label5.Text = "Get New Parameters";
			// 
			// ParameterUpdate
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(378, 384);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.checkBox1,
																		  this.label4,
																		  this.label2,
																		  this.label3,
																		  this.LBStations,
																		  this.CBtypes,
																		  this.CBbasins,
																		  this.button1,
																		  this.label1,
																		  this.LBParameters,
																		  this.label5});
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "ParameterUpdate";
			this.Text = "ParameterUpdate";
			this.ResumeLayout(false);

		}
		#endregion


		private void rebindStationList()
		{
			// Binding the basin combo raises its index change before the type combo and the
			// station view are set up.
			if(this.CBtypes.SelectedItem == null || this.DVStation == null)
				return;
			DataRowView rwB = (DataRowView)this.CBbasins.SelectedItem;
			// Column 0 of the basin and type rows is read as their int id, including the -1 marker
			// rows.
			int BIndex = (int)rwB.Row.ItemArray[0];

			DataRowView rwT = (DataRowView)this.CBtypes.SelectedItem;
			int stIndex = (int)rwT.Row.ItemArray[0];
			this.DVStation.RowFilter = BuildFilter(BIndex, stIndex);
			
			this.LBStations.DataSource = this.DVStation;

		}
		/// <summary>
		/// A negative id drops its condition: basin 3 with type -1 gives "bacia = 3", both -1 give
		/// "" (no filter), and 3 with 2 gives "bacia = 3 AND tipoestacao = 2".
		/// </summary>
		private string BuildFilter(int BasinIndex, int StationType)
		{
			string filt;
			////////with basin value
			if(BasinIndex<0)
				filt = "";
			else
				filt = "bacia = "+BasinIndex.ToString();

			//////with station type values
			if(StationType<0)
				filt += "";
			else if(filt == "")
				filt = "tipoestacao = "+StationType.ToString();
			else
				filt = filt + " AND tipoestacao = "+StationType.ToString();

			return filt;

		}



		private void rebindParameterList()
		{
			// Clone copies the parametro schema without its rows, giving an empty table that
			// collects one row per parameter type.
			DataTable MyDistinct = LocalDS.Tables["parametro"].Clone();
			foreach(DataRowView rwStatioID in this.LBStations.SelectedItems)
			{
				int selectID = (int)rwStatioID.Row.ItemArray[0];
				DataRow[] foundStations = rwStatioID.Row.GetChildRows("Parameters");
				
				foreach(DataRow stationParameter in foundStations)
				{
					// Deduplicates on column 2's text, matched against the tipoparametro column,
					// with single quotes doubled so the Select expression stays valid; the first
					// station's row for a type is the one kept.
					string filter = "tipoparametro = '" + ((string)stationParameter[2]).Replace("'", "''") + "'";
					DataRow[] foundR = MyDistinct.Select(filter);
					if(foundR.Length == 0)
					{
						DataRow myRW = MyDistinct.NewRow();
						for(int inp=0; inp<stationParameter.ItemArray.Length;inp++)
						{
							myRW[inp] = stationParameter[inp];
						}
						MyDistinct.Rows.Add(myRW);
					}
				}
			}
			// Replacing the data source drops any earlier parameter selection.
			this.LBParameters.DataSource = MyDistinct;
		}

		private void CBbasins_SelectedIndexChanged(object sender, System.EventArgs e)
		{

			rebindStationList();
			// Stations are filtered first, because the parameter list is built from the station
			// selection.
			rebindParameterList();
		}

		private void CBtypes_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			rebindStationList();
			rebindParameterList();
		}

		private void LBStations_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			rebindParameterList();
		}
		public ArrayList GetSelectedItems()
		{
			ArrayList mycol= new ArrayList();
			if(this.LBParameters.SelectedItems.Count>0)
			{
				foreach(DataRowView rsw in LBParameters.SelectedItems)
				{
					// Column 0 of each selected parameter row must be an int; the list is empty
					// when nothing is selected.
					mycol.Add((int)rsw.Row.ItemArray[0]);
				}
			
			}
			return mycol;
		}

        private void button1_Click(object sender, System.EventArgs e)
        {
			//OK
			this.DialogResult = DialogResult.OK;
        }

	
		
	}
}
