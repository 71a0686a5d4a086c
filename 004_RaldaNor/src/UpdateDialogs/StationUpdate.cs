/*
 * The constructor adds an id -1 "All" row at the top of the caller's basin and station-type tables
 * themselves, and binds both tables to the two combos. A change in either combo refilters a view
 * over the station table by the chosen basin and type. The UpDate button only sets DialogResult,
 * and the caller then reads the choices through the getters.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using System.Data;

namespace RaldaNor.UpdateDialogs
{
	/// <summary>
	/// Dialog for choosing the stations to update: new stations of a basin and station type, or
	/// the stations selected in the list, with or without their parameters.
	/// </summary>
	public class StationUpdate : System.Windows.Forms.Form
	{
		internal ComboBox CBbasins = new ComboBox();
		internal ComboBox CBtypes = new ComboBox();
		internal ListBox LBStations = new ListBox();
		internal CheckBox CHKNewStations = new CheckBox();
		internal CheckBox CHKParameters = new CheckBox();
		internal CheckBox CHKLocation = new CheckBox();
		internal Button button1 = new Button();
		private DataView DVStation;

		/// <summary>
		/// basins, stationTypes and stations are the bacias, tipoestacao and estacao tables. An
		/// "All" row of id -1 is put first in both combos, as ParameterUpdate does.
		/// </summary>
		public StationUpdate(DataTable basins, DataTable stationTypes, DataTable stations)
		{
			InitializeComponent();

			// Column 0 is taken as the id and column 1 as the name. getBasinID and getStTypeID
			// read column 0 back.
			DataRow rwT = basins.NewRow();
			rwT[0] = -1; rwT[1] = "All Basins";
			basins.Rows.InsertAt(rwT, 0);
			this.CBbasins.DisplayMember = "nomebacia";
			this.CBbasins.ValueMember = "baciaid";
			this.CBbasins.DataSource = new DataView(basins);

			rwT = stationTypes.NewRow();
			rwT[0] = -1; rwT[1] = "All Station Types";
			stationTypes.Rows.InsertAt(rwT, 0);
			this.CBtypes.DisplayMember = "nometipoestacao";
			this.CBtypes.ValueMember = "tipoestaçãoid";
			this.CBtypes.DataSource = new DataView(stationTypes);

			this.LBStations.DisplayMember = "nome";
			this.LBStations.ValueMember = "myid";
			// DVStation must exist before the first rebind. The handlers are attached only after
			// both combos have data, because rebindStationList casts the selected item of both.
			DVStation = new DataView(stations);
			rebindStationList();
			this.CBbasins.SelectedIndexChanged += new EventHandler(this.Combo_SelectedIndexChanged);
			this.CBtypes.SelectedIndexChanged += new EventHandler(this.Combo_SelectedIndexChanged);
		}

		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(StationUpdate));
			Label label1 = new Label { Location = new Point(16, 12), Size = new Size(90, 20), Text = "Basin" };
			Label label2 = new Label { Location = new Point(16, 40), Size = new Size(90, 20), Text = "Station Type" };
			this.CBbasins.Location = new Point(110, 10);
			this.CBbasins.Size = new Size(200, 21);
			this.CBbasins.DropDownStyle = ComboBoxStyle.DropDownList;
			this.CBtypes.Location = new Point(110, 38);
			this.CBtypes.Size = new Size(200, 21);
			this.CBtypes.DropDownStyle = ComboBoxStyle.DropDownList;
			this.LBStations.Location = new Point(16, 70);
			this.LBStations.Size = new Size(294, 200);
			this.LBStations.SelectionMode = SelectionMode.MultiExtended;
			this.CHKNewStations.Location = new Point(16, 276);
			this.CHKNewStations.Size = new Size(294, 20);
			this.CHKNewStations.Text = "Only new stations of the basin and type";
			this.CHKParameters.Location = new Point(16, 298);
			this.CHKParameters.Size = new Size(294, 20);
			this.CHKParameters.Text = "Parameters";
			this.CHKLocation.Location = new Point(16, 320);
			this.CHKLocation.Size = new Size(294, 20);
			this.CHKLocation.Text = "Check location";
			this.button1.Location = new Point(130, 348);
			this.button1.Size = new Size(64, 24);
			this.button1.Text = "UpDate";
			this.button1.Click += new EventHandler(this.button1_Click);
			this.ClientSize = new Size(326, 384);
			this.Controls.AddRange(new Control[] { label1, label2, this.CBbasins, this.CBtypes, this.LBStations,
				this.CHKNewStations, this.CHKParameters, this.CHKLocation, this.button1 });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "StationUpdate";
			this.Text = "StationUpdate";
		}

		/// <summary>Shows the stations of the chosen basin and type; -1 means all.</summary>
		private void rebindStationList()
		{
			// Basin 2 with type 10 gives "bacia = 2 AND tipoestacao = 10", and basin -1 with type
			// 10 gives "tipoestacao = 10". Both at -1 give an empty filter, which shows every
			// station.
			string filt = "";
			if (getBasinID() >= 0)
				filt = "bacia = " + getBasinID();
			if (getStTypeID() >= 0)
				filt += (filt == "" ? "" : " AND ") + "tipoestacao = " + getStTypeID();
			this.DVStation.RowFilter = filt;
			this.LBStations.DataSource = this.DVStation;
		}

		private void Combo_SelectedIndexChanged(object sender, EventArgs e)
		{
			rebindStationList();
		}

		private void button1_Click(object sender, EventArgs e)
		{
			// On a form shown with ShowDialog, setting DialogResult closes it, and ShowDialog
			// returns OK.
			this.DialogResult = DialogResult.OK;
		}

		/// <summary>The myid of each selected station.</summary>
		public ArrayList GetSelectedStations()
		{
			ArrayList mycol = new ArrayList();
			foreach (DataRowView rsw in this.LBStations.SelectedItems)
				mycol.Add((int)rsw.Row["myid"]);
			return mycol;
		}

		public int getBasinID()
		{
			// The All row gives -1. With no selected item the cast throws instead.
			return (int)((DataRowView)this.CBbasins.SelectedItem).Row[0];
		}

		public int getStTypeID()
		{
			return (int)((DataRowView)this.CBtypes.SelectedItem).Row[0];
		}

		public bool GetNewStations()
		{
			return this.CHKNewStations.Checked;
		}

		public bool GetParameters()
		{
			return this.CHKParameters.Checked;
		}

		public bool CheckLocation()
		{
			return this.CHKLocation.Checked;
		}
	}
}
