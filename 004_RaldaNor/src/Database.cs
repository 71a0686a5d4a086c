/*
 * Stores a basin with its station types, stations and parameters, and the measured values, in
 * either an Access file through Jet OLE DB or a PostgreSQL server, chosen once by the local flag.
 * Each table write calls GetDataTable, which opens the connection, fills the existing rows and
 * sets up INSERT and UPDATE commands on the shared adapter field. The method then edits those rows
 * in memory, and CloseNAcceptChanges pushes them through that same adapter and closes the
 * connection. So every GetDataTable must be followed by CloseNAcceptChanges before another query
 * replaces the adapter. Statements built as text run through AddCommands.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.OleDb;
using Npgsql;
using NpgsqlTypes;
using System.Windows.Forms;
using System.Text.RegularExpressions;

/// <summary>
/// Database Functions and Mechanisims
/// </summary>

namespace RaldaNor
{
	/// <summary>
	/// Database Communication.
	/// </summary>
	public class Database
	{
		private string connectionString;
		private NpgsqlConnection cn;
		/// <summary>
		/// Adapter of the latest PostgreSQL query, replaced by every read; CloseNAcceptChanges
		/// saves through whichever adapter is current.
		/// </summary>
		private NpgsqlDataAdapter DataAdapter;		
		private string connectionStringOleDB;
		private OleDbConnection cnOle;
		private OleDbDataAdapter DataAdapterOle;		
		/// <summary>
		/// Picks the backend for every method; only the connection of the chosen backend is
		/// created.
		/// </summary>
		private bool local;

		public Database(bool local,string location)
		{
			this.local=local;
			if (local)
			{
				// location is the path of the Access file and is appended as the data source.
				this.connectionStringOleDB="provider=Microsoft.Jet.OLEDB.4.0;data source = "+location;  
				this.cnOle = new OleDbConnection(this.connectionStringOleDB);
			}
			else
			{
				// Uses the RemoteDatabase application setting, falling back to the built-in string
				// when the setting is absent.
				this.connectionString=System.Configuration.ConfigurationManager.AppSettings["RemoteDatabase"] ?? "Server=dbserver.example;Port=5432;User Id=postgres;Password=;Database=CYVOLORData;";
				this.cn = new NpgsqlConnection(connectionString);
			}

		}

		/// <summary>
		/// Writes basin data.
		/// </summary>
		/// <param name="bs">Basin.</param>
		public void writedatbase(DB_Structure.Basin bs)
		{   
			// Stations are written before parameters because writeParameters looks up each
			// station's stored row to get its id.
			this.writebasinTable(bs);
			this.witeTiposEstacao(bs.MyStationTypes.myStationsTypes);
			this.writeStations(bs.STcolection);
			this.writeParameters(bs.STcolection);
		}

		/// <summary>
		/// Writes the data Table.
		/// </summary>
		/// <param name="bs">Basin.</param>
		private  void writebasinTable(DB_Structure.Basin bs)
		{
			DataTable dt=new DataTable();
			DataSet ds = new DataSet();
			DataRow dr;
			string [] keys;

			//Read table bacias from database
			keys = new string[] {"baciaid"};
			// Indexes 0 to 2 below rely on SELECT * returning baciaid, nomebacia and url in that
			// order.
			GetDataTable(ref ds,ref dt,"SELECT * FROM bacias WHERE bacias.baciaid =" +Convert.ToInt32(bs.Html_id),"bacias",keys,"baciaid","nomebacia","url");

			// No row means insert, and exactly one row means overwrite; two or more rows are left
			// as they are.
			if (dt.Rows.Count<1)
			{
				dr = dt.NewRow();
				dr[0] = Convert.ToInt32(bs.Html_id);
				dr[1] = bs.name;
				dr[2] = bs.my_URL;
				dt.Rows.Add(dr);
			}
			else
			{
				if( dt.Rows.Count==1)
				{
					dt.Rows[0][0] = Convert.ToInt32(bs.Html_id);
					dt.Rows[0][1] = bs.name;
					dt.Rows[0][2] = bs.my_URL;
				}
			}

			// Update runs the InsertCommand for an added row or the UpdateCommand for a changed
			// one.
			CloseNAcceptChanges(ds);			
		}

		/// <summary>
		/// Writes the station type.
		/// </summary>
		/// <param name="TiposEstação">Station types.</param>
		private void witeTiposEstacao(ArrayList TiposEstação)
		{
			DataTable dt=new DataTable();
			DataSet ds = new DataSet();
			DataRow dr;
			bool raise;
			string [] keys;

			//Read table tipoEstacao from database
			keys = new string[] {"tipoestaçãoid"};
			GetDataTable(ref ds,ref dt,"SELECT * FROM tipoestacao","tipoestacao",keys,"tipoestaçãoid","nometipoestacao");


			// An empty table receives every type from the list.
			if (dt.Rows.Count==0)
			{
				foreach (DB_Structure.stationtype stype in TiposEstação)
				{
					dr = dt.NewRow();
					dr[0] = Convert.ToInt32(stype.id);
					dr[1] = stype.name;
					dt.Rows.Add(dr);
				}
			}
			else
			{
				// Types are added only when the counts differ. For example, stored ids 1,2,3 and a
				// list 1,2,3,4 add only 4; equal counts add nothing, and existing names are never
				// changed.
				if (dt.Rows.Count!=TiposEstação.Count)
				{
					foreach (DB_Structure.stationtype stype in TiposEstação)
					{
						raise = true;
						foreach(DataRow row in dt.Rows)
						{
							// The cast needs the first column to hold an int.
							if ((int)row[0] == Convert.ToInt32(stype.id))
							{
								raise=false;
							}				
						}
						if (raise==true)
						{
							dr = dt.NewRow();
							dr[0] = Convert.ToInt32(stype.id);
							dr[1] = stype.name;
							dt.Rows.Add(dr);
						}
						raise=true;
					}
				}
			}

			CloseNAcceptChanges(ds);
		}

		/// <summary>
		/// Writes the station.
		/// </summary>
		/// <param name="Stations">Stations.</param>
		private void writeStations(ArrayList Stations)
		{
			DataTable dt=new DataTable();
			DataSet ds = new DataSet();
			DataRow dr;
			string selct;
			DataRow[] rowsselect;
			string [] keys;
			ArrayList commands =new ArrayList();
			string command;
	
			//Read table Estacao from database
			keys = new string[] {"htmlid","tipoestacao"};
			// A station is identified by the pair htmlid and tipoestacao, so one html id may
			// appear once per station type.
			GetDataTable(ref ds,ref dt,"SELECT * FROM estacao","estacao",keys,"estaçãoid","htmlid","url","infourl","nome","tipoestacao","bacia","pontos");

			foreach (DB_Structure.Station ST in Stations)
			{
				// For example, "HtmlID =12 AND TipoEstacao =3" is a DataTable.Select filter run on
				// the rows already loaded.
				selct="HtmlID =" + Convert.ToInt32(ST.Html_id) + " AND TipoEstacao =" + Convert.ToInt32(ST.MyType.id);
				rowsselect=dt.Select(selct);
				
				if(rowsselect.Length==0)
				{
					dr = dt.NewRow();
					// Column 0 is left unset; positions 1 to 8 rely on the column order of
					// estacao.
					dr[1] = ST.shortname;
					dr[2] = Convert.ToInt32(ST.Html_id);
					dr[3] = ST.url;
					dr[4] = ST.positionURL;
					dr[5] = ST.nome;
					dr[6] = Convert.ToInt32(ST.MyType.id);
					dr[7] = Convert.ToInt32(ST.BasinID);
					// Locally the WKT goes into the pontos column through the adapter.
					if(local)
					{
					dr[8] = ST.WKTpositions;
					}
					else
					{
						// The WKT text is inserted without quotes, so it must itself be a valid
						// SQL expression. This runs after the row is saved, at the AddCommands
						// call below.
						command = "UPDATE estacao SET pontos = " + ST.WKTpositions + " Where htmlid = " + Convert.ToInt32(ST.Html_id) + " AND tipoestacao = " + Convert.ToInt32(ST.MyType.id);
						commands.Add(command);
					}
					dt.Rows.Add(dr);
				}
				else
				{
					if(rowsselect.Length==1)
					{
						rowsselect[0][1] = ST.shortname;
						rowsselect[0][2] = Convert.ToInt32(ST.Html_id);
						rowsselect[0][3] = ST.url;
						rowsselect[0][4] = ST.positionURL;
						rowsselect[0][5] = ST.nome;
						rowsselect[0][6] = Convert.ToInt32(ST.MyType.id);
						rowsselect[0][7] = Convert.ToInt32(ST.BasinID);
						if(local)
						{
						rowsselect[0][8] = ST.WKTpositions;
						}
						else
						{
							command = "UPDATE estacao SET pontos = " + ST.WKTpositions + " Where htmlid = " + Convert.ToInt32(ST.Html_id) + " AND tipoestacao = " + Convert.ToInt32(ST.MyType.id) ;
							commands.Add(command);
						}
					}
					else
					{
						// With two or more matches the user chooses; No stops the loop, but rows
						// already edited are still saved below.
						DialogResult res=MessageBox.Show(@"There is an error in the database. 
						Duplicate Key existes for"+selct+   @" Continue? ","Error",
							MessageBoxButtons.YesNo,MessageBoxIcon.Error);
						if (res == DialogResult.No)
						{
							break;
						}
					}
				}



			}

			// Saving the rows first makes sure the queued pontos UPDATEs find their rows.
			CloseNAcceptChanges(ds);
			AddCommands(commands);
		}

		/// <summary>
		/// Writes the station parameters.
		/// </summary>
		/// <param name="Stations">Stations.</param>
		private void writeParameters(ArrayList Stations)
		{			

			DataTable dtStation =new DataTable();
			DataTable dt =new DataTable();
			DataSet ds = new DataSet();
			DataSet ds1 = new DataSet();
			int  station;
			string [] keys ;

			foreach (DB_Structure.Station ST in Stations)
			{
				ds.Clear();

				//Read table Estacao from database
				keys = new string[] {"tipoparametro"};
				// Fetches only the station's own row; the connection is closed at once because
				// nothing in this dataset is saved.
				GetDataTable(ref ds,ref dtStation,"SELECT * FROM estacao WHERE ( estacao.htmlid = " + Convert.ToInt32(ST.Html_id) + " AND estacao.tipoestacao = " + Convert.ToInt32(ST.MyType.id)+ ")","parametro",keys,"estacao","datainicio","datafim","url");
				if (local)
				{
					cnOle.Close();
				}
				else
				{
					cn.Close();
				}

				
				// A station that was not written (a duplicate left out) has no parameters to store.
				if (dtStation.Rows.Count == 0) continue;
				// The station's database id is read from the MYID column of the first matching
				// row.
				station=(int)dtStation.Rows[0]["MYID"];

				dt=new DataTable();
				keys = new string [] {"id"};
				// The parameters already stored for that station.
				GetDataTable(ref ds1,ref dt,"SELECT * FROM parametro WHERE parametro.estacao = " + station,"parametro",keys,"nomeparametro","tipoparametro","estacao","datainicio","datafim","unidades","url","nvalores");


				foreach (DB_Structure.Parameter P in ST.MyParameters)
				{
					// Within a station a parameter is matched by its short name, which is quoted
					// as text.
					string selct="tipoparametro = '" + P.shortname +"' AND estacao =" + station;
					DataRow [] rowsselect=dt.Select(selct);
					DataRow dr;

					if(rowsselect.Length==0)
					{					
						dr = dt.NewRow();
						dr[1] = P.nome;
						dr[2] = P.shortname;
						dr[3] = station;
						dr[4] = P.start;
						dr[5] = P.end;
						dr[6] = P.Units;
						dr[7] = P.ValuesURL;
						dr[8] = P.nvalues;
						dt.Rows.Add(dr);
					}
					else
					{
						if(rowsselect.Length==1)
						{
							rowsselect[0][1] = P.nome;
							rowsselect[0][2] = P.shortname;
							rowsselect[0][3] = station;
							rowsselect[0][4] = P.start;
							rowsselect[0][5] = P.end;
							rowsselect[0][6] = P.Units;
							rowsselect[0][7] = P.ValuesURL;
							rowsselect[0][8] = P.nvalues;
						}
						else
						{
							DialogResult res=MessageBox.Show(@"There is an error in the database. 
						Duplicate Key existes for"+selct+   @" Continue? ","Error",
								MessageBoxButtons.YesNo,MessageBoxIcon.Error);
							if (res == DialogResult.No)
							{
								// This only ends the current station's parameter loop; edits made
								// so far are saved below and later stations still run.
								break;
							}
						}
					}

				}				
				CloseNAcceptChanges(ds1);
			}
		}

		/// <summary>
		/// Writes the values.
		/// </summary>
		/// <param name="Parameters">Parameters.</param>
		private void writeValues(ArrayList Parameters)
		{
			// For each parameter, the stored parameter row is updated only if exactly one row has
			// its myDbID. Every row of its ValuesTable is then inserted in either case.
			DataTable dtp=new DataTable();
			DataSet dsp = new DataSet();
			string sql;
			string command;
			ArrayList commands;
			string date;
			string update;
			DateTime myDate;
			
			foreach (DB_Structure.Parameter P in  Parameters)
			{
				dsp.Clear();

				//Select parametro id from parametro table in database
				sql="SELECT * FROM parametro WHERE id = "+P.myDbID+";";
				dtp = GetTable(sql);				


				if (dtp.Rows.Count==1)
				{
					commands = new ArrayList();
				// Parts are not zero-padded and seconds are dropped: 7 March 2005 14:05 gives
				// "2005-3-7 14:5".
				date=P.end.Year + "-" + P.end.Month + "-" + P.end.Day + " " + P.end.Hour + ":" + P.end.Minute;
				// Single quotes are doubled to fit inside the SQL literal, and a null URL is
				// stored as empty text.
				update="UPDATE parametro SET datafim ='" + date +"',url ='" + (P.ValuesURL ?? "").Replace("'", "''") +"', nvalores = " + P.nvalues +" WHERE id =" + P.myDbID;
				commands.Add(update);
				AddCommands(commands);
				}
			commands = new ArrayList();
				foreach (DataRow dr in P.ValuesTable.Rows)
				{
					// ValuesTable columns are expected to hold parameter id (int), date
					// (DateTime), value (double) and operator (string); any other type makes the
					// casts throw.
					myDate = (DateTime)dr[1];
					command = "INSERT INTO values (parametro, data, value, operator) ";
					command = command + "VALUES (" + (int)dr[0];
					command = command + ",'" 
						+ myDate.Year +"-"+ myDate.Month +"-"+ myDate.Day +" "+ myDate.Hour +":"+ myDate.Minute +"'"
						+ "," + ((double)dr[2]).ToString(System.Globalization.CultureInfo.InvariantCulture) + ",'" + ((string)dr[3]).Replace("'", "''") + "')";

					
					commands.Add(command);
				}
				// Each parameter opens and closes the connection once for its whole batch of
				// inserts.
				AddCommands(commands);						
			}
			
		}

		/// <summary>
		/// Updates the Stations into the database.
		/// </summary>
		/// <param name="Stations">Stations.</param>
		public void UpdateStation(ArrayList Stations)
		{
			// Same path as writedatbase, but without the basin and station type tables.
			this.writeStations(Stations);
			this.writeParameters(Stations);
		}

		/// <summary>
		/// Writes the values into the database.
		/// </summary>
		/// <param name="Parameters">Parameters.</param>
		public void WriteValues(ArrayList Parameters)
		{
			this.writeValues(Parameters);
		}

		#region CommonOperation
		/// <summary>
		/// Gets Datatable Schema and sets Insert and Update Comands.
		/// </summary>
		/// <param name="DS">Dataset.</param>
		/// <param name="dt">Datatable.</param>
		/// <param name="sql">Select statement.</param>
		/// <param name="TableName">Table.</param>
		/// <param name="keys">Keys.</param>
		/// <param name="cols">Collumns.</param>
		private void GetDataTable(ref DataSet DS,ref DataTable dt,string sql,string TableName,string[] keys,params string[] cols)
		{
			// Builds parameterized commands from cols and keys. With bacias, keys {baciaid} and
			// cols baciaid,nomebacia,url, it gives "INSERT INTO bacias (baciaid,nomebacia,url)
			// VALUES (@baciaid,@nomebacia,@url)" and "UPDATE bacias SET nomebacia = @nomebacia,
			// url = @url WHERE baciaid = @baciaid". The connection is left open for
			// CloseNAcceptChanges.
			string Insert;
			string update;
			bool raise;

			Insert = "INSERT INTO "+TableName+" (";
			
			foreach(string col in cols)
			{				
				Insert= Insert + col +",";
			}

			Insert=Insert.TrimEnd(',');
			Insert += ") VALUES (";
			foreach(string col in cols)
			{				
				Insert+="@"+col+",";
			}
			Insert=Insert.TrimEnd(',');
			Insert += ")";
			update = "UPDATE "+TableName+" SET ";
			foreach(string col in cols)
			{
				raise=true;
				foreach(string key in keys)
				{
					if (col==key)
					{
						raise=false;
					}
				}
				if(raise)
				{ 
					update=update + col + " = @"+ col + ", ";
				}
			}

			// Trim removes the trailing space so that TrimEnd can remove the last comma.
			update=update.Trim().TrimEnd(',');
			update +=" WHERE ";

			foreach(string key in keys)
			{
				update=update + key + " = @"+ key + " AND ";
			}
			// Removes the " AND " left after the last key.
			update=Regex.Replace(update, "\\sAND\\s*$", "");

			if (local)
			{
				cnOle.Open();

				this.DataAdapterOle = new OleDbDataAdapter(sql,this.cnOle);

				this.DataAdapterOle.InsertCommand = this.cnOle.CreateCommand();
				this.DataAdapterOle.InsertCommand.CommandText = Insert;
				AddParamsOle(this.DataAdapterOle.InsertCommand,cols);
				this.DataAdapterOle.UpdateCommand=this.cnOle.CreateCommand();
				this.DataAdapterOle.UpdateCommand.CommandText=update;
				// Jet binds parameters by position: the SET columns first, then the keys of the WHERE.
				AddParamsOle(this.DataAdapterOle.UpdateCommand,Array.FindAll(cols, c => Array.IndexOf(keys, c) < 0));
				AddParamsOle(this.DataAdapterOle.UpdateCommand,Array.FindAll(keys, k => Array.IndexOf(cols, k) >= 0));


				// Keys that are not among cols are bound after all the others.
				foreach(string key in keys)
				{
					raise=true;
					foreach(string col in cols)
					{
						if(col==key)
						{
							raise=false;
						}
					}
					if (raise)
					{
						AddParamsOle(this.DataAdapterOle.UpdateCommand,key);
					}
				}
				// dt is replaced by the first table of DS, so the table passed in is discarded.
				this.DataAdapterOle.Fill(DS);
				dt=DS.Tables[0];
			}
			else
			{
				cn.Open();
				this.DataAdapter = new NpgsqlDataAdapter(sql,this.cn);

				this.DataAdapter.InsertCommand = this.cn.CreateCommand();
				this.DataAdapter.InsertCommand.CommandText = Insert;
				AddParamsPSQL(this.DataAdapter.InsertCommand,cols);
				this.DataAdapter.UpdateCommand=this.cn.CreateCommand();
				this.DataAdapter.UpdateCommand.CommandText=update;
				// Npgsql matches @name placeholders by name, so the key columns can stay in their
				// cols order.
				AddParamsPSQL(this.DataAdapter.UpdateCommand,cols);

				foreach(string key in keys)
				{
					raise=true;
					foreach(string col in cols)
					{
						if(col==key)
						{
							raise=false;
						}
					}
					if (raise)
					{
						AddParamsPSQL(this.DataAdapter.UpdateCommand,key);
					}
				}
				this.DataAdapter.Fill(DS);
				dt=DS.Tables[0];

			}

		}

		/// <summary>
		/// Addes the parameters to OLEDBCommand (Microsoft Access).
		/// </summary>
		/// <param name="cmd">OLEDBCommand.</param>
		/// <param name="cols">Collumns.</param>
		private void AddParamsOle(OleDbCommand cmd, params string[] cols)
		{
			foreach(string col in cols)
			{
				// The source column tells DataAdapter.Update to take each value from the row
				// column of the same name.
				cmd.Parameters.Add("@"+col,OleDbType.Char,0,col);
			}
		}

		/// <summary>
		/// Addes the parameters to NpgsqlCommand (postgresSQL)
		/// </summary>
		/// <param name="cmd">NpgsqlCommand.</param>
		/// <param name="cols">Collumns.</param>
		private void AddParamsPSQL(NpgsqlCommand cmd, params string[] cols)
		{
			foreach(string col in cols)
			{
				// Unknown lets the server resolve the type of each value from where it is used.
				cmd.Parameters.Add("@"+col,NpgsqlDbType.Unknown,0,col);
			}
		}

		/// <summary>
		/// Updates datatable and Accepts Changes.
		/// </summary>
		/// <param name="DS">Dataset.</param>
		private void CloseNAcceptChanges(DataSet DS)
		{
			// Must follow GetDataTable, whose adapter and open connection it uses. AcceptChanges
			// marks the rows unchanged, so a second call would not send them again.
			if (local)
			{
			DataAdapterOle.Update(DS);
			DS.AcceptChanges();
			this.cnOle.Close();
			}
			else
			{
				this.DataAdapter.Update(DS);
				DS.AcceptChanges();
				this.cn.Close();
			}

		}

		/// <summary>
		/// Executes all commands of the comands ArrayList on the open database connection.
		/// </summary>
		/// <param name="commands">Sql Commands.</param>
		private void AddCommands(ArrayList commands)
		{
			// Statements run one by one; a failure stops the rest while earlier ones stay applied,
			// and the finally still closes the connection.
			if (local)
			{
				cnOle.Open();
			}
			else
			{
				cn.Open();
			}
			
			NpgsqlCommand cmd;
			OleDbCommand cmdOle;
		
			try
			{
				foreach (string command in commands)
				{
					if (local)
					{
						cmdOle = new OleDbCommand(command, cnOle);
						cmdOle.ExecuteNonQuery();
						continue;
					}
					cmd=new  NpgsqlCommand();
					cmd.CommandText = command;
					cmd.Connection = cn;
					cmd.ExecuteNonQuery();			
				}
			}
			finally
			{
				if (local)
				{
					cnOle.Close();
				}
				else
				{
					cn.Close();
				}
			}
		}


		/// <summary>
		/// Fills one DataSet with each query under the table name taken from its FROM clause, so
		/// two queries on the same table end up in one DataTable.
		/// </summary>
		public DataSet getTableswithRelations(params string[] sqls)
		{
			DataSet ds = new DataSet();

			if (local)
			{
				cnOle.Open();
			}
			else
			{
				cn.Open();
			}

			try
			{
				foreach(string sql in sqls)
				{
					if (local)
					{
						this.DataAdapterOle = new OleDbDataAdapter(sql,this.cnOle);
						this.DataAdapterOle.Fill(ds,GetTableName(sql));
					}
					else
					{				
						this.DataAdapter = new NpgsqlDataAdapter(sql,this.cn);	
						this.DataAdapter.Fill(ds,GetTableName(sql));
					}
				}
			}
			finally
			{
				if (local)
				{
					cnOle.Close();
				}
				else
				{
					cn.Close();
				}
			}

			return ds;
		}

		private string GetTableName(string sql)
		{
			// IgnoreCase lets "from" match too. "SELECT * FROM estacao WHERE ..." gives "estacao",
			// and SQL without a FROM gives an empty name.
			Match m = Regex.Match(sql,"FROM\\s*\\w*",RegexOptions.IgnoreCase);
			string tableName = Regex.Replace(m.Value,"FROM\\s*","",RegexOptions.IgnoreCase);
			return tableName;

		}

		/// <summary>
		/// Returns the first result table of the query; the connection is closed even if the fill
		/// throws.
		/// </summary>
		public DataTable GetTable(string sql )
		{
			DataTable dt = new DataTable();
			DataSet ds = new DataSet();

			if (local)
			{
				cnOle.Open();
				try
				{
					this.DataAdapterOle = new OleDbDataAdapter(sql,this.cnOle);	
					this.DataAdapterOle.Fill(ds);
					dt=ds.Tables[0];
				}
				finally
				{
					cnOle.Close();
				}
			}
			else
			{
				cn.Open();
				try
				{
					this.DataAdapter = new NpgsqlDataAdapter(sql,this.cn);	
					this.DataAdapter.Fill(ds);
					dt=ds.Tables[0];
				}
				finally
				{
					cn.Close();
				}
			}

			return dt;

		}

		#endregion


	}
}
