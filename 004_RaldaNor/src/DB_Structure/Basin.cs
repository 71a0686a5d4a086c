/*
 * Builds a basin's collection of stations, either starting from stored database rows or purely
 * from fetched HTML pages. Both paths download the basin page, parse its select options as station
 * types, then for each type option fetch a second page whose options list the stations, and build
 * one Station per option. STcolection is the shared state: the database path fills it first from
 * stored rows, and the later HTML pass skips any station already in it. Progress bars and a status
 * box are updated on the caller's UI controls throughout.
 */
using System;
using RaldaNor.DB_Structure;
using RaldaNor.html_Parser;

namespace RaldaNor.DB_Structure
{
	/// <summary>
	/// Summary description for Basin.
	/// </summary>
	public class Basin
	{
		public Basin()
		{
		}
		/// <summary>
		/// Reads the basin row by id, using positional columns 1 and 2 as name and page URL;
		/// Rows[0] throws if no row matches. Stored stations and parameter types are loaded before
		/// the page is fetched, so the HTML pass only adds stations missing from the database. A
		/// StTypesID of -1 means all station types.
		/// </summary>
		public void BuildBasinFromDB(string basicurl,Database db, int BASINID, int StTypesID,bool parameters,
									System.Windows.Forms.ProgressBar PBarTipos,
									System.Windows.Forms.ProgressBar PBarEstacoes,
									System.Windows.Forms.ProgressBar PBarParametros,
									System.Windows.Forms.TextBox  statusBox)
		{
			string a = "Select * From bacias WHERE bacias.baciaid ="+BASINID.ToString();
			System.Data.DataTable table  = new System.Data.DataTable();
			table = db.GetTable(a);		
			this.Html_id = BASINID.ToString();
			this.name =  (string) table.Rows[0][1];
			this.my_URL =  (string) table.Rows[0][2];
			this.basicurl = basicurl;
			this.STcolection = new System.Collections.ArrayList();

			// Must run before ColectSomeStationsHTML, because that method removes options matching
			// stations already in STcolection.
			this.ColectAllStationsFromDB(this.Html_id,  db , StTypesID);
			ParameterTypes tt = new ParameterTypes();
			// These parameter types are handed to every station built from HTML below.
			tt = ColectParameterTypesFromDB(this.Html_id,  db , StTypesID);
			HttpDataGet urldata = new HttpDataGet(this.my_URL);
			string temp  = urldata.strread.ReadToEnd();
			RaldaNor.html_Parser.HtmlData imputs =  new RaldaNor.html_Parser.HtmlData(temp);
			this.MyStationTypes = new StationTypes();
			this.MyStationTypes.AddStationTypes(imputs);
			// Builds the ComonUrl that the collection methods use as the prefix for each query
			// string.
			imputs.BuildComonUrl(basicurl);
			this.ColectSomeStationsHTML(imputs,tt,parameters,StTypesID,
				PBarTipos,
				PBarEstacoes,
				PBarParametros,
				statusBox);
		}
		/// <summary>
		/// HTML-only build: no database is read. The caller's STT also receives this page's station
		/// types, so it can gather types across several basins. MyStationTypes holds only this
		/// basin's types. Stations are fetched only when getstations is true.
		/// </summary>
		public void BuildBasinFromHTML(string basicurl,string localurl,string name,string Html_id,
										StationTypes STT, ParameterTypes PTT,
										bool getstations, bool getparameters,
										System.Windows.Forms.ProgressBar PBarTipos,
										System.Windows.Forms.ProgressBar PBarEstacoes,
										System.Windows.Forms.ProgressBar PBarParametros,
										System.Windows.Forms.TextBox  statusBox)
		{
			this.Html_id = Html_id; 
			this.name = name;
			this.my_URL = localurl;
			this.basicurl = basicurl;
			this.STcolection = new System.Collections.ArrayList();
			HttpDataGet urldata = new HttpDataGet(localurl);
			string temp  = urldata.strread.ReadToEnd();
			RaldaNor.html_Parser.HtmlData imputs =  new RaldaNor.html_Parser.HtmlData(temp);
			imputs.BuildComonUrl(basicurl);
			STT.AddStationTypes(imputs);
			this.MyStationTypes = new  StationTypes();
			this.MyStationTypes.AddStationTypes(imputs);
			if(getstations)
				this.ColectAllStationsHTML(imputs, PTT,getparameters,
											PBarTipos,
											PBarEstacoes,
											PBarParametros,
											statusBox);
			
		}

		/// <summary>
		/// Two-level walk over the parsed pages. Each outer select is a list of station types; each
		/// type option is appended to the basin's common URL as "key=valor&amp;" and fetched. That
		/// page's selects list stations, and each station URL is the child page's common URL plus
		/// "key=valor". For example, a common URL "X?", key "tipo" and value "3" give
		/// "X?tipo=3&amp;".
		/// </summary>
		private void ColectAllStationsHTML(RaldaNor.html_Parser.HtmlData htmdata,ParameterTypes PTT,bool getparameters,
											System.Windows.Forms.ProgressBar PBarTipos,
											System.Windows.Forms.ProgressBar PBarEstacoes,
											System.Windows.Forms.ProgressBar PBarParametros,
											System.Windows.Forms.TextBox  statusBox)
		{
			string LocalURL = htmdata.ComonUrl;
			RaldaNor.html_Parser.select tempselect;
			string tempURL;
			Station  newStation;
			HttpDataGet urldata;
			string temp = "";
			// loops nos tipos de estacao
			foreach(RaldaNor.html_Parser.select current in  htmdata.OptionsCol)
			{
				// The type bar is reset for each select, with one step per type option.
				PBarTipos.Maximum = current.OptionsC.Count;
				PBarTipos.Minimum = 0;
				PBarTipos.Step    =1;
				PBarTipos.Value = 0;
				PBarTipos.PerformStep();
				// loops em cada tipo de estacao
				foreach(RaldaNor.html_Parser.datapair currentype in current.OptionsC)
				{
					LocalURL = LocalURL + current.key + "=" + currentype.valor + "&";
					statusBox.Text = "Building "  + currentype.name + " Stations";
					urldata = new HttpDataGet(LocalURL);
					temp  = urldata.strread.ReadToEnd();

					RaldaNor.html_Parser.HtmlData imputs2 =  new RaldaNor.html_Parser.HtmlData (temp);
					imputs2.BuildComonUrl(basicurl);
					tempURL =  imputs2.ComonUrl;
					// outro foreach para a estação
					foreach(RaldaNor.html_Parser.select current2 in  imputs2.OptionsCol)
					{
						// The station bar is reset for each station select on the type page.
						PBarEstacoes.Maximum = current2.OptionsC.Count;
						PBarEstacoes.Minimum = 0;
						PBarEstacoes.Value = 0;
						PBarEstacoes.Step    =1;
						// loops em cada Estacao
						foreach(RaldaNor.html_Parser.datapair currentype2 in current2.OptionsC)
						{
							tempselect = current2;
							string stationURL = tempURL + tempselect.key+"="+ currentype2.valor;
							newStation = new Station();
							// Passes the station's option name and value, then the type's name and
							// value, so each Station knows its basin and type.
							newStation.BuildStationFromHtml(basicurl,stationURL,this.Html_id,currentype2.name,currentype2.valor,currentype.name,currentype.valor,
								getparameters, PTT,PBarParametros);
							STcolection.Add(newStation);
							PBarEstacoes.PerformStep();
						}
					}
					// Resets the prefix so the next type's query does not also carry the previous
					// type's "key=valor&" pair.
					LocalURL = htmdata.ComonUrl;
					PBarTipos.PerformStep();
				}
			}
		}

		/// <summary>
		/// Same walk as ColectAllStationsHTML, with two differences. The type options can be
		/// narrowed to a single id. Options for stations already in STcolection are removed before
		/// any Station is built.
		/// </summary>
		private void ColectSomeStationsHTML(RaldaNor.html_Parser.HtmlData htmdata,ParameterTypes PTT,bool getparameters,int StTypesID,
										System.Windows.Forms.ProgressBar PBarTipos,
										System.Windows.Forms.ProgressBar PBarEstacoes,
										System.Windows.Forms.ProgressBar PBarParametros,
										System.Windows.Forms.TextBox  statusBox)
		{
			string LocalURL = htmdata.ComonUrl;
			RaldaNor.html_Parser.select tempselect;
			string tempURL;
			int i,j;
			Station  newStation;
			HttpDataGet urldata;
			string temp = "";
			// loops nos tipos de estacao
			foreach(RaldaNor.html_Parser.select  current in htmdata.OptionsCol)
			{
				// -1 keeps every type option.
				if(StTypesID == -1)
				{
					PBarTipos.Maximum = current.OptionsC.Count;
					PBarTipos.Minimum = 0;
					PBarTipos.Step    =1;
					PBarTipos.Value = 0;
					PBarTipos.PerformStep();
				}
				else
				{
					// The bar maximum is 1 because the filter below is meant to leave a single
					// type.
					PBarTipos.Maximum = 1;
					PBarTipos.Minimum = 0;
					PBarTipos.Step    =1;
					PBarTipos.Value = 0;
					// Removes non-matching options in place from the parsed list, and i-- offsets
					// the shift after RemoveAt. For values [1,2,3] with StTypesID 2, index 0 drops
					// 1, the recheck keeps 2, then 3 is dropped, leaving [2]. Convert.ToInt32
					// throws FormatException on a non-numeric value.
					for(i=0; i < current.OptionsC.Count; i++)
					{
						RaldaNor.html_Parser.datapair aux = (RaldaNor.html_Parser.datapair) current.OptionsC[i];
						if(Convert.ToInt32(aux.valor)!=StTypesID)
						{
							current.OptionsC.RemoveAt(i);
							i--;
						}
					}
				}
				// loops em cada tipo de estacao
				foreach(RaldaNor.html_Parser.datapair currentype in current.OptionsC)
				{					
					LocalURL = LocalURL + current.key + "=" + currentype.valor + "&";
					statusBox.Text = "Building "  + currentype.name + " Stations";
					urldata = new HttpDataGet(LocalURL);
					temp  = urldata.strread.ReadToEnd();

					RaldaNor.html_Parser.HtmlData imputs2 =  new RaldaNor.html_Parser.HtmlData (temp);
					imputs2.BuildComonUrl(basicurl);
					tempURL =  imputs2.ComonUrl;
					
					// eliminar do select as que já estão no array de estações
					foreach(Station STtemp in this.STcolection)
					{
						foreach(RaldaNor.html_Parser.select  sel in imputs2.OptionsCol)
						{
							for(j=0; j < sel.OptionsC.Count; j++)
							{
								RaldaNor.html_Parser.datapair aux2 = (RaldaNor.html_Parser.datapair) sel.OptionsC[j];
								// The match is ordinal string equality. Database ids come from
								// int.ToString, so an option value only matches if it is written
								// in that same plain decimal form.
								if(aux2.valor == STtemp.Html_id  && currentype.valor == STtemp.MyType.id)
								{
									sel.OptionsC.RemoveAt(j);
									j--;
								}
							}
						}
					}

					// outro foreach para a estação
					foreach(RaldaNor.html_Parser.select  current2 in  imputs2.OptionsCol)
					{
						PBarEstacoes.Maximum = current2.OptionsC.Count;
						PBarEstacoes.Minimum = 0;
						PBarEstacoes.Value = 0;
						PBarEstacoes.Step    =1;
						// loops em cada Estacao
						foreach(RaldaNor.html_Parser.datapair currentype2 in current2.OptionsC)
						{
							tempselect = current2;
							string stationURL = tempURL + tempselect.key+"="+ currentype2.valor;
							newStation = new Station();
							newStation.BuildStationFromHtml(basicurl,stationURL,this.Html_id,currentype2.name,currentype2.valor,currentype.name,currentype.valor,
								getparameters, PTT,PBarParametros);
							STcolection.Add(newStation);
							PBarEstacoes.PerformStep();
						}
					}
					LocalURL = htmdata.ComonUrl;
					PBarTipos.PerformStep();
				}
			}
		}

		/// <summary>
		/// Loads the basin's stored stations, filtering by type only when StTypeID is 0 or more.
		/// Columns are read by position: 1 short name, 2 id, 3 url, 4 position url, 5 name, 6 type,
		/// 7 basin, 8 geometry text. Each cast throws InvalidCastException on DBNull or any other
		/// column type. No page is fetched, and each station gets an empty parameter list.
		/// </summary>
		private void ColectAllStationsFromDB(string htmlID, Database db , int StTypeID)
		{
			string query  = "Select * From Estacao WHERE Estacao.Bacia = "+ htmlID; 
			if(StTypeID > -1)
				query += " AND Estacao.TipoEstacao = " + StTypeID;
			System.Data.DataTable StationsTable  = db.GetTable(query);		
			foreach (System.Data.DataRow coluna in StationsTable.Rows)
			{
				Station Temp =  new Station();
				Temp.shortname= (string) coluna[1];
				int aux = (int)coluna[2];
				Temp.Html_id= aux.ToString();
				Temp.url = (string) coluna[3];
				Temp.basicURL = "";
				Temp.positionURL = (string) coluna[4];
				Temp.nome = (string) coluna[5];
				aux = (int)coluna[6];
				Temp.MyType.id  = aux.ToString();
				aux = (int)coluna[7];
				Temp.BasinID  = aux.ToString();
				Temp.WKTpositions = this.getWKTComand((string) coluna[8]);
				Temp.MyParameters = new System.Collections.ArrayList();
				this.STcolection.Add(Temp);
			}
		}

		/// <summary>
		/// Returns the distinct parameter name/type pairs of the basin's stations, optionally
		/// narrowed to one station type. GROUP BY gives one row per combination, and
		/// addDBParameters drops repeats. Each entry is tagged with StTypeID as text, so it is "-1"
		/// when all types were asked for.
		/// </summary>
		private ParameterTypes  ColectParameterTypesFromDB(string htmlID, Database db , int StTypeID)
		{
			string query  = "SELECT parametro.nomeparametro, parametro.tipoparametro "+
							"FROM bacias INNER JOIN (estacao INNER JOIN parametro ON estacao.myid = parametro.estacao) "+
							"ON bacias.baciaID = estacao.bacia GROUP BY bacias.baciaid, parametro.nomeparametro, "+
							"parametro.tipoparametro, estacao.tipoestacao HAVING ( bacias.baciaID= "+this.Html_id;
			System.Data.DataTable ParametersTable;
			// Both branches close the parenthesis opened by HAVING.
			if(StTypeID!=-1)
				query = query + " AND estacao.tipoestacao="+ StTypeID+");";
			else
				query = query + ");";
			ParametersTable  = db.GetTable(query);		
			ParameterTypes Things = new ParameterTypes();
			foreach(System.Data.DataRow row in ParametersTable.Rows)
			{
				Things.addDBParameters((string) row[0], (string) row[1],StTypeID.ToString());
			}
			return Things;
		}

		/// <summary>
		/// When the text contains "SRID=" in any case, "SRID=-1;" is replaced with a
		/// GeometryFromText call prefix and the text is closed with "', -1 )". For example,
		/// "SRID=-1;POINT(1 2)" becomes "GeometryFromText( 'POINT(1 2)', -1 )". Text without
		/// "SRID=" is returned unchanged.
		/// </summary>
		private string getWKTComand(string input)
		{
			string output = "";
			System.Text.RegularExpressions.Match aux = System.Text.RegularExpressions.Regex.Match(input,"SRID=",System.Text.RegularExpressions.RegexOptions.IgnoreCase);
			if(aux.Value != "") 
			{
				input = System.Text.RegularExpressions.Regex.Replace(input,"SRID=-1;","GeometryFromText( '",System.Text.RegularExpressions.RegexOptions.IgnoreCase);
				input = input + "', -1 )";
			}
			output = input;
			return output;
		}
		

		/// <summary>
		/// Basin id as text; it is placed directly in the station and parameter queries and passed
		/// to every Station.
		/// </summary>
		public string Html_id;
		public string name;
		public string my_URL;
		private string basicurl;
		/// <summary>
		/// Holds Station objects from both the database and the HTML pass.
		/// </summary>
		public System.Collections.ArrayList STcolection;
		public StationTypes MyStationTypes;
	}
}
