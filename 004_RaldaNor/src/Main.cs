/*
 * Builds and refreshes a local .mdb database or a remote one from basin, station and parameter
 * pages fetched over HTTP, inside a Windows Forms window. Menu handlers set the flag and filter
 * fields, then start buildDatabase, updateStations or updateParameters on the worker thread held
 * in firstThread. Those methods read the fields, drive four progress bars, a status label and a
 * text box, and write through the Database in db. A database must be opened first: the Build and
 * Update menus start disabled, and only the open handlers enable them and assign db. Closing the
 * window aborts any worker thread that was started.
 */
#region Using directives

using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using System.Threading;
using RaldaNor.DB_Structure;
using RaldaNor.html_Parser;
using RaldaNor.UpdateDialogs;
using System.IO;
#endregion

namespace RaldaNor
{

    /// <summary>
    /// Main window; every long job shares the single firstThread field, so starting a new job
    /// replaces the reference to the previous thread.
    /// </summary>
    public class Main : System.Windows.Forms.Form
    {   
        //Thread running the long database operations
        private System.Threading.Thread firstThread ;
        //used to output info on database build process
        private System.Windows.Forms.TextBox TextB;
        //Elements of the GUI
        private MainMenu mainMenu1;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.MenuItem menuItem2;
        private System.Windows.Forms.MenuItem menuItem4;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.ProgressBar PBarParametros;
        private System.Windows.Forms.ProgressBar PBarTipos;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ProgressBar PBarEstacoes;
        private System.Windows.Forms.ProgressBar PBarBAcias;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.MenuItem menuItem10;
        private System.Windows.Forms.MenuItem menuItem11;
        private System.Windows.Forms.MenuItem menuItem12;
        private System.Windows.Forms.MenuItem mnuItFull;
        private System.Windows.Forms.MenuItem mnuItStation;
        private System.Windows.Forms.MenuItem mnuItPar;
        private System.Windows.Forms.Label label_Bacia;
        //General database to be used
        public Database db;
        //List of ID being updated
        private ArrayList Stations2Update;
        //List of parameters being updated
        private ArrayList Parameters2UpdateList;
        //Filters to control updates only to specific Basins or type of stations
        private int basinID2Update;
        /// <summary>
        /// A basinID2Update of -1 makes updateStations loop over every row of bacias.
        /// STTypesID2Update is passed unchanged to each BuildBasinFromDB call.
        /// </summary>
        private int STTypesID2Update;
        //Option to updated only new stations
        private bool  newstations;
        //Flag to Download Parameters
        private bool getParameters;
        //Flag to download Stations (in case we want them from the server again)
        private bool getStations;
        //Flag to check if the we need to test the location of every station
        private bool checklocation ;
        //Basic URL
        private string basicurl ;

        private System.ComponentModel.Container components = null;
        private System.Windows.Forms.MenuItem menuItem5;
        private System.Windows.Forms.MenuItem menuItem6;
        private System.Windows.Forms.MenuItem menuItem7;
        private System.Windows.Forms.MenuItem menuItem8;
        private System.Windows.Forms.MenuItem menuItem9;
        private System.Windows.Forms.MenuItem menuItem3;
        private System.Windows.Forms.MenuItem menuItem13;
        private System.Windows.Forms.MenuItem menuItem14;

        #region methods
        /// <summary>
        /// InitializeComponent runs first so the menus and progress bars exist before any handler
        /// can fire; basicurl is set afterwards because only the worker methods read it.
        /// </summary>
        public Main()
        {
            InitializeComponent();
            // Base query address handed to BuildComonUrl and to the Basin build methods; the basin
            // list request in buildDatabase uses its own fixed address instead.
            this.basicurl = "http://snirh.cyvolor.pt/cgi-bin/snirh/snirh.tcl?";
        }
        #endregion

        #region Dispose Method
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Child components are released only on an explicit Dispose; the base form is disposed
            // in both cases.
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
        #endregion

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Main));
            this.TextB = new System.Windows.Forms.TextBox();
            this.mainMenu1 = new System.Windows.Forms.MainMenu();
            this.menuItem5 = new System.Windows.Forms.MenuItem();
            this.menuItem6 = new System.Windows.Forms.MenuItem();
            this.menuItem7 = new System.Windows.Forms.MenuItem();
            this.menuItem8 = new System.Windows.Forms.MenuItem();
            this.menuItem9 = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.menuItem13 = new System.Windows.Forms.MenuItem();
            this.menuItem14 = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.mnuItFull = new System.Windows.Forms.MenuItem();
            this.mnuItStation = new System.Windows.Forms.MenuItem();
            this.mnuItPar = new System.Windows.Forms.MenuItem();
            this.menuItem10 = new System.Windows.Forms.MenuItem();
            this.menuItem11 = new System.Windows.Forms.MenuItem();
            this.menuItem12 = new System.Windows.Forms.MenuItem();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label_Bacia = new System.Windows.Forms.Label();
            this.PBarParametros = new System.Windows.Forms.ProgressBar();
            this.PBarTipos = new System.Windows.Forms.ProgressBar();
            this.label5 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.PBarEstacoes = new System.Windows.Forms.ProgressBar();
            this.PBarBAcias = new System.Windows.Forms.ProgressBar();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // TextB
            // 
            this.TextB.Location = new System.Drawing.Point(8, 56);
            this.TextB.MaxLength = 50000;
            this.TextB.Multiline = true;
            this.TextB.Name = "TextB";
            this.TextB.Size = new System.Drawing.Size(360, 24);
            this.TextB.TabIndex = 3;
            this.TextB.Text = "";
            // 
            // mainMenu1
            // 
            this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                      this.menuItem5,
                                                                                      this.menuItem1,
                                                                                      this.menuItem4,
                                                                                      this.menuItem10});
            // 
            // menuItem5
            // 
            this.menuItem5.Index = 0;
            this.menuItem5.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                      this.menuItem6,
                                                                                      this.menuItem9});
            this.menuItem5.Text = "File";
            // 
            // menuItem6
            // 
            this.menuItem6.Index = 0;
            this.menuItem6.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                      this.menuItem7,
                                                                                      this.menuItem8});
            this.menuItem6.Text = "Open DB";
            // 
            // menuItem7
            // 
            this.menuItem7.Index = 0;
            this.menuItem7.Text = "Local DB";
            this.menuItem7.Click += new System.EventHandler(this.menuItem7_Click);
            // 
            // menuItem8
            // 
            this.menuItem8.Index = 1;
            this.menuItem8.Text = "Nordano DB";
            this.menuItem8.Click += new System.EventHandler(this.menuItem8_Click);
            // 
            // menuItem9
            // 
            this.menuItem9.Index = 1;
            this.menuItem9.Text = "Create Local DB";
            // 
            // menuItem1
            // 
            this.menuItem1.Enabled = false;
            this.menuItem1.Index = 1;
            this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                      this.menuItem2,
                                                                                      this.menuItem3,
                                                                                      this.menuItem13,
                                                                                      this.menuItem14});
            this.menuItem1.Text = "Build Database";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 0;
            this.menuItem2.Text = "Full Build";
            this.menuItem2.Click += new System.EventHandler(this.menuItem2_Click);
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 1;
            this.menuItem3.Text = "Basins Build";
            this.menuItem3.Click += new System.EventHandler(this.menuItem3_Click_1);
            // 
            // menuItem13
            // 
            this.menuItem13.Index = 2;
            this.menuItem13.Text = "Station Build";
            this.menuItem13.Click += new System.EventHandler(this.menuItem13_Click);
            // 
            // menuItem14
            // 
            this.menuItem14.Index = 3;
            this.menuItem14.Text = "Parameter Build";
            // 
            // menuItem4
            // 
            this.menuItem4.Enabled = false;
            this.menuItem4.Index = 2;
            this.menuItem4.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                       this.mnuItFull,
                                                                                       this.mnuItStation,
                                                                                       this.mnuItPar});
            this.menuItem4.Text = "Update Database";
            // 
            // mnuItFull
            // 
            this.mnuItFull.Index = 0;
            this.mnuItFull.Text = "Full Update";
            // 
            // mnuItStation
            // 
            this.mnuItStation.Index = 1;
            this.mnuItStation.Text = "Station Update";
            this.mnuItStation.Click += new System.EventHandler(this.mnuItStation_Click);
            // 
            // mnuItPar
            // 
            this.mnuItPar.Index = 2;
            this.mnuItPar.Text = "Parameter Update";
            this.mnuItPar.Click += new System.EventHandler(this.mnuItPar_Click);
            // 
            // menuItem10
            // 
            this.menuItem10.Index = 3;
            this.menuItem10.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
                                                                                       this.menuItem11,
                                                                                       this.menuItem12});
            this.menuItem10.Text = "Help";
            // 
            // menuItem11
            // 
            this.menuItem11.Index = 0;
            this.menuItem11.Text = "General Help";
            // 
            // menuItem12
            // 
            this.menuItem12.Index = 1;
            this.menuItem12.Text = "About CyvolorDataFetch";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                                    this.label_Bacia,
                                                                                    this.PBarParametros,
                                                                                    this.PBarTipos,
                                                                                    this.label5,
                                                                                    this.label4,
                                                                                    this.PBarEstacoes,
                                                                                    this.PBarBAcias,
                                                                                    this.label3,
                                                                                    this.label2,
                                                                                    this.TextB});
            this.groupBox1.Location = new System.Drawing.Point(8, 16);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(384, 224);
            this.groupBox1.TabIndex = 14;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Status";
            // 
            // label_Bacia
            // 
            this.label_Bacia.Location = new System.Drawing.Point(16, 24);
            this.label_Bacia.Name = "label_Bacia";
            this.label_Bacia.Size = new System.Drawing.Size(344, 16);
            this.label_Bacia.TabIndex = 22;
            // 
            // PBarParametros
            // 
            this.PBarParametros.Location = new System.Drawing.Point(120, 192);
            this.PBarParametros.Name = "PBarParametros";
            this.PBarParametros.Size = new System.Drawing.Size(248, 16);
            this.PBarParametros.TabIndex = 19;
            // 
            // PBarTipos
            // 
            this.PBarTipos.Location = new System.Drawing.Point(120, 128);
            this.PBarTipos.Name = "PBarTipos";
            this.PBarTipos.Size = new System.Drawing.Size(248, 16);
            this.PBarTipos.TabIndex = 18;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 192);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(96, 16);
            this.label5.TabIndex = 21;
            this.label5.Text = "% Parametros";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 128);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(160, 16);
            this.label4.TabIndex = 20;
            this.label4.Text = "% Tipos de estações";
            // 
            // PBarEstacoes
            // 
            this.PBarEstacoes.Location = new System.Drawing.Point(120, 160);
            this.PBarEstacoes.Name = "PBarEstacoes";
            this.PBarEstacoes.Size = new System.Drawing.Size(248, 16);
            this.PBarEstacoes.TabIndex = 15;
            // 
            // PBarBAcias
            // 
            this.PBarBAcias.Location = new System.Drawing.Point(120, 96);
            this.PBarBAcias.Name = "PBarBAcias";
            this.PBarBAcias.Size = new System.Drawing.Size(248, 16);
            this.PBarBAcias.TabIndex = 14;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 160);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(96, 16);
            this.label3.TabIndex = 17;
            this.label3.Text = "% Estações";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 96);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(96, 16);
            this.label2.TabIndex = 16;
            this.label2.Text = "% Bacias";
            // 
            // Main
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(402, 251);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.groupBox1});
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Menu = this.mainMenu1;
            this.Name = "Form1";
            this.Text = "CyvolorDataFetch";
            this.Closing += new System.ComponentModel.CancelEventHandler(this.Form1_Close);
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion


//                       Main Methods


        private void buildDatabase( )
        {
            /*base cenario para construção da base de dados*/
            HttpDataGet m_HttpData ;
            HtmlData l_HtmlData ;
            string l_htmlcontent ;
            // Fixed request for the page that lists the basins; changing basicurl does not change
            // this request.
            string basicurl2Update = "http://snirh.cyvolor.pt/cgi-bin/snirh/snirh.tcl?SCRIPT=bacias&zona=pt" ; 
            m_HttpData = new HttpDataGet(basicurl2Update) ;
            // Fetch html page with basins
            l_htmlcontent = m_HttpData.strread.ReadToEnd() ;
            // The parsed page exposes OptionsCol, a set of select elements, each with a key and an
            // OptionsC list of name/valor pairs that the loops below walk.
            l_HtmlData = new HtmlData(l_htmlcontent) ;
            //inicialize prepetual data for each session for speed up
            l_HtmlData.BuildComonUrl(this.basicurl);
            // One ParameterTypes and one StationTypes instance are shared by every basin, so each
            // BuildBasinFromHTML call sees the types collected by the earlier ones.
            DB_Structure.ParameterTypes l_ParameterTypes = new ParameterTypes() ;
            DB_Structure.StationTypes l_StationTypes     = new StationTypes() ;
            DB_Structure.Basin sbasin ;
            string basinurlSetParameters = l_HtmlData.ComonUrl ;
            //go trough all the basins
            foreach(html_Parser.select basinsel in l_HtmlData.OptionsCol)
            {
                // Maximum is reset for each select element to its option count; the bar takes one
                // step here and one more after each basin.
                this.PBarBAcias.Maximum = basinsel.OptionsC.Count ;
                this.PBarBAcias.Step    = 1 ;
                this.PBarBAcias.PerformStep() ;
                //go trough all basins
                foreach  (html_Parser.datapair b in basinsel.OptionsC) 
                {
                    label_Bacia.Text ="Building Bacia " + b.name;
                    // Appends this basin's pair to the prefix, e.g. ComonUrl followed by
                    // key=valor.
                    basinurlSetParameters = basinurlSetParameters + basinsel.key  + "=" + b.valor ;
                    //for each basin build database
                    sbasin = new DB_Structure.Basin() ;
                    // getStations and getParameters decide how much BuildBasinFromHTML fetches;
                    // the bars and TextB are passed so it can report its own progress.
                    sbasin.BuildBasinFromHTML(basicurl,basinurlSetParameters, b.name , b.valor , l_StationTypes , l_ParameterTypes,getStations,getParameters , PBarTipos  ,PBarEstacoes , PBarParametros,this.TextB) ;
                    // Restores the clean prefix; without this each basin's pair would be appended
                    // after the previous one's.
                    basinurlSetParameters = l_HtmlData.ComonUrl;
                    this.PBarBAcias.PerformStep() ;
                    // Each basin is written before the next one is fetched, so finished basins
                    // reach the database one at a time.
                    db.writedatbase(sbasin) ;
                }
            }
            // Bars are zeroed so the window looks idle once the build ends.
            PBarBAcias.Value    = 0 ;
            PBarEstacoes.Value  = 0 ;
            PBarParametros.Value= 0 ;
            PBarTipos.Value     = 0 ;
            label_Bacia.Text    = "Base de dados construida com sucesso";
            // Re-enables the File menu, disabled while the build ran.
            this.mainMenu1.MenuItems[0].Enabled=true;
        }



        private void updateStations()
        {
            // Collects updated stations only in the per-ID branch, where they are written in
            // batches.
            System.Collections.ArrayList StationsList = new System.Collections.ArrayList() ;
            DB_Structure.Basin sbasin ;
            // newstations selects between fetching new stations basin by basin and refreshing the
            // stations listed in Stations2Update.
            if(this.newstations == true)
            {   
                if(this.basinID2Update != -1){
                    label_Bacia.Text    = "Getting New Stations";
                    sbasin = new DB_Structure.Basin() ;
                    sbasin.BuildBasinFromDB(this.basicurl , this.db , this.basinID2Update , this.STTypesID2Update ,getParameters ,this.PBarTipos  ,this.PBarEstacoes , this.PBarParametros,this.TextB) ;
                    db.writedatbase(sbasin) ;
                } else{
                    // Column order matters: col[0] is read as the name string and col[1] is cast
                    // to int as the basin ID.
                    DataTable Table = db.GetTable("SELECT nomebacia, baciaid from bacias;") ;
                    this.PBarBAcias.Maximum = Table.Rows.Count ;
                    this.PBarBAcias.Step    = 1 ;
                    foreach(DataRow col in Table.Rows){
                        label_Bacia.Text    = "Getting New Stations in Basin " + (string) col[0] ;
                        sbasin = new DB_Structure.Basin() ;
                        sbasin.BuildBasinFromDB(this.basicurl , this.db , (int) col[1] , this.STTypesID2Update ,getParameters ,this.PBarTipos  ,this.PBarEstacoes , this.PBarParametros,this.TextB) ;
                        db.writedatbase(sbasin) ;
                        this.PBarBAcias.PerformStep();
                    }
                }
            }else{
                // In per-ID mode the station bar counts the IDs in Stations2Update.
                this.PBarEstacoes.Maximum = this.Stations2Update.Count;
                this.PBarEstacoes.Minimum = 0;
                this.PBarEstacoes.Value   = 0;
                this.PBarEstacoes.Step    = 1;
                foreach(int IDstation in this.Stations2Update){   
                    // Value is read before PerformStep, so with 5 stations the label runs from "0
                    // of 5" to "4 of 5".
                    label_Bacia.Text    = "Updating Station " + this.PBarEstacoes.Value.ToString() + " of " + this.PBarEstacoes.Maximum.ToString();
                    this.TextB.Text="";
                    DB_Structure.Station station = new DB_Structure.Station() ;
                    // Each Station loads and refreshes itself from the database by ID;
                    // getParameters decides whether parameter data is fetched too, with progress
                    // on PBarParametros.
                    station.UPdateStation(IDstation, this.getParameters, this.db, this.PBarParametros);
                    StationsList.Add(station);
                    this.PBarEstacoes.PerformStep();
                    // A batch is flushed once it holds more than 10 stations, that is at 11.
                    if(StationsList.Count >10){
                        db.UpdateStation(StationsList);
                        StationsList.Clear();
                    }
                }
                // Writes what is left after the last full batch; with 22 stations, batches go out
                // at 11 and 22, and this call gets an empty list.
                db.UpdateStation(StationsList);
            }
            PBarBAcias.Value    = 0 ;
            PBarEstacoes.Value  = 0 ;
            PBarTipos.Value     = 0 ;
            PBarParametros.Value= 0 ;
            this.TextB.Text="";
            label_Bacia.Text    = "DataBase Updated successfully";
        }


        
        private void updateParameters()
        {
            // The parameter bar counts the selected IDs, and the label reads its Value before each
            // step.
            PBarParametros.Maximum = this.Parameters2UpdateList.Count;
            PBarParametros.Minimum = 0;
            PBarParametros.Value   = 0;
            PBarParametros.Step    = 1;
            ArrayList val2send  = new ArrayList();
            foreach(int idpar in this.Parameters2UpdateList){
                this.label_Bacia.Text    = "Updating Parameter " + this.PBarParametros.Value.ToString() + " of " + this.PBarParametros.Maximum.ToString() ;
                DB_Structure.Parameter par = new Parameter() ;
                // Each Parameter loads its values by ID and writes progress text to TextB.
                par.BuildFromDB(idpar , this.db , this.TextB);
                val2send.Add(par);
                PBarParametros.PerformStep();
                // Batches go to WriteValues once they hold more than 20 parameters, that is at 21.
                if(val2send.Count>20){
                    this.db.WriteValues(val2send);
                    val2send.Clear();
                }
            }
            // The bars are cleared before the last write, so the label reports the write while the
            // final batch is stored.
            PBarBAcias.Value    = 0 ;
            PBarEstacoes.Value  = 0 ;
            PBarTipos.Value     = 0 ;
            PBarParametros.Value= 0 ;
            this.TextB.Text = "";
            label_Bacia.Text    = "Values downloaded successfully. Writing DataBase....";
            //write Values to DataBase.
            db.WriteValues(val2send);
            label_Bacia.Text    = "DataBase Updated successfully";
        }
 
        private void Form1_Close(object sender, System.ComponentModel.CancelEventArgs e)
        {
            try{
                // firstThread is null when no job has started since the window opened; the catch
                // handles that case so closing still goes ahead.
                firstThread.Abort();
            }catch(System.NullReferenceException){};
        }
        /// <summary>
        /// Opens a user-chosen .mdb file as the local database.
        /// </summary>
        private void menuItem7_Click(object sender, System.EventArgs e)
        {
            //open an existing database
            OpenFileDialog ofd = new OpenFileDialog();
            ofd.Filter="Access DB (*.mdb)|*.mdb";
            DialogResult dr = ofd.ShowDialog();
            if(dr == DialogResult.OK){
                // A new Database replaces any one opened earlier.
                this.db = new Database(true , ofd.FileName );
                DataTable table =db.GetTable("SELECT * FROM bacias");
                // Build is enabled whenever a database opens; Update also needs at least one row
                // in bacias.
                if(table.Rows.Count > 0){
                    this.menuItem1.Enabled = true ;
                    this.menuItem4.Enabled=true;
                }else{
                    this.menuItem1.Enabled = true ;
                    this.menuItem4.Enabled=false;
                }
            }
        }
        private void menuItem8_Click(object sender, System.EventArgs e)
        {
            //Establish connection with remote Database
            this.db = new Database(false , "" );
            DataTable table =db.GetTable("SELECT * FROM bacias");
            if(table.Rows.Count > 0){
                this.menuItem1.Enabled = true ;
                this.menuItem4.Enabled=true;
            }else{
                this.menuItem1.Enabled = true ;
                this.menuItem4.Enabled=false;
            }
        }



        private void menuItem2_Click(object sender, System.EventArgs e)
        {
            //Full build, long operation
            DialogResult  getout ;                                                                                                                  
            // A full build fetches stations and parameters for every basin, so the user confirms
            // before it starts.
            getout = MessageBox.Show("Full build takes a long Time proceed?","",MessageBoxButtons.YesNo, MessageBoxIcon.Warning);
            if(getout == DialogResult.Yes){
                // A new job starts only when no earlier thread exists or it has finished.
                if(this.firstThread==null || !this.firstThread.IsAlive){    
                    this.getStations = true;
                    this.getParameters = true;
                    this.firstThread= new System.Threading.Thread(new ThreadStart(this.buildDatabase));
                    this.firstThread.Start();
                }
                // File menu is disabled once the user confirms; buildDatabase turns it back on
                // when it finishes.
                this.mainMenu1.MenuItems[0].Enabled = false ;
            }
        }
        private void menuItem3_Click_1(object sender, System.EventArgs e)
        {
            //Basic build only basins, unless an operation is still running
            if(this.firstThread==null || !this.firstThread.IsAlive){
                // Basins only: stations are not fetched, and getParameters keeps whatever value
                // the last handler left.
                this.getStations=false;
                this.firstThread= new System.Threading.Thread(new ThreadStart(this.buildDatabase));
                this.firstThread.Start();
            }
            
        }
        private void menuItem13_Click(object sender, System.EventArgs e)
        {
            //build stations from scrach, unless an operation is still running
            if(this.firstThread==null || !this.firstThread.IsAlive){
                // Rebuilds stations from the server while skipping parameter download.
                this.getStations=true;
                this.getParameters = false;
                this.firstThread= new System.Threading.Thread(new ThreadStart(this.buildDatabase));
                this.firstThread.Start();
            }
        }


        
        private void mnuItStation_Click(object sender, System.EventArgs e)
        {
            // update stations    
            DataTable basins = db.GetTable("SELECT * FROM bacias");
            DataTable TipoE  = db.GetTable("SELECT * FROM TipoEstacao") ;
            DataTable stat   = db.GetTable("SELECT * FROM Estacao") ;
            
            RaldaNor.UpdateDialogs.StationUpdate stupdate = new RaldaNor.UpdateDialogs.StationUpdate(basins,TipoE,stat);
            if(stupdate.ShowDialog()==DialogResult.OK){
                // The dialog's choices go into the fields updateStations reads on the worker
                // thread, so they are set before the thread starts.
                this.Stations2Update  = stupdate.GetSelectedStations() ;
                this.basinID2Update   = stupdate.getBasinID() ;
                this.STTypesID2Update = stupdate.getStTypeID() ; 
                this.newstations      = stupdate.GetNewStations() ;
                this.getParameters    = stupdate.GetParameters() ;
                this.checklocation    = stupdate.CheckLocation() ;
                this.firstThread= new System.Threading.Thread(new ThreadStart(this.updateStations));
                this.firstThread.Start();
            }
        }
        private void mnuItPar_Click(object sender, System.EventArgs e)
        {
            string sqlbasins      = @"SELECT * FROM bacias";
            string sqlstationtype = @"SELECT * FROM tipoestacao" ;
            string sqlstation     = @"SELECT * FROM estacao" ;
            string sqlparameter   = @"SELECT * FROM parametro" ;

            // The four queries are loaded together into one DataSet, so the dialog can browse
            // parameters by basin, station type and station.
            DataSet l_parameterdata = db.getTableswithRelations(sqlbasins,sqlstationtype,sqlstation,sqlparameter);
            // run dialog to update parameters
            RaldaNor.UpdateDialogs.ParameterUpdate paramdialog = new RaldaNor.UpdateDialogs.ParameterUpdate(l_parameterdata);
            if (paramdialog.ShowDialog()==DialogResult.OK){
                // The chosen parameter IDs become the list that updateParameters walks.
                this.Parameters2UpdateList = paramdialog.GetSelectedItems() ;
                this.firstThread = new System.Threading.Thread(new ThreadStart(this.updateParameters));
                this.firstThread.Start();
            }
        }
        //interface for other classes to update parameters directly
        public void UPDATEPAREMETERS(System.Collections.ArrayList Parameters){
            // Lets other classes pass parameter IDs directly and run the same update on
            // firstThread without the dialog.
            this.Parameters2UpdateList  = Parameters ;
            this.firstThread = new System.Threading.Thread(new ThreadStart(this.updateParameters));
            this.firstThread.Start();
        }

        private void menuItem6_Click(object sender, System.EventArgs e)
        {
            // Shows the Bsup dialog with every row of bacias and asks it for its selected items
            // when the user confirms.
            DataTable basins = db.GetTable("SELECT * FROM bacias");
            UpdateDialogs.Bsup up = new UpdateDialogs.Bsup(basins);
            if(up.ShowDialog() ==DialogResult.OK){
               up.GetSelectedItems() ;
            }
        }
    }
}
