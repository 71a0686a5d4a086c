/*
 * Holds one measured parameter of a station: its names, header metadata (first date, last date,
 * value count) and its time-series values. buildfromHtml splits the option label into names,
 * fetches the parameter page, parses its header, and stores the values URL. BuildFromDB loads the
 * stored row, then GetValues changes the URL's TMIN/TMAX so only values newer than the latest
 * stored one are fetched. It parses the header and value table and appends new rows to
 * ValuesTable. BuildFromDB must set the database, id and status box before GetValues runs.
 */
using System;
using System.Data;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Collections;
using RaldaNor.html_Parser;

namespace RaldaNor.DB_Structure
{
	/// <summary>
	/// Summary description for Parameter.
	/// </summary>
	/// 
	public class Parameter
	{
		private TimeInterval StartEnd;
		public Parameter()
		{
			StartEnd = new TimeInterval();
			// Start begins at the latest possible date and end at the earliest, so the first
			// header dates read always replace them and later ones can only widen the range.
			this.start = System.DateTime.MaxValue;
			this.end = new System.DateTime();
		}
		/// <summary>
		/// The label is split at its first hyphen. "Caudal - Media diaria" gives the short name
		/// "Caudal" and the name "Media diaria". A label with no hyphen keeps its full text as the
		/// short name and gets an empty name.
		/// </summary>
		public void buildfromHtml(string basic, string localurl, string Nome ,string valor)
		{
			this.shortname = Regex.Replace(Nome,@"\s-(.*)+","",RegexOptions.IgnoreCase);
			this.nome = Regex.Replace(Nome,@"^[^-]+","",RegexOptions.IgnoreCase);
			this.nome = Regex.Replace(this.nome,@"^\s*-\s*","",RegexOptions.IgnoreCase);
			this.html_id = valor;
			this.LocalUrl = localurl;
			this.BasicUrl = basic;
			this.nvalues = 0;
			HttpDataGet urldata = new HttpDataGet(this.LocalUrl);
			string temp  = urldata.strread.ReadToEnd();
			RaldaNor.html_Parser.HtmlData imputs =  new RaldaNor.html_Parser.HtmlData(temp);
			// Passing true makes ReadHeader store the page's common URL as ValuesURL.
			this.ReadHeader(temp,imputs,true);
		}

		/// <summary>
		/// Reads columns by name, and Rows[0] throws if the id is absent. BasicUrl keeps ValuesURL
		/// up to its "?", so "A?x=1" gives "A?". When nvalores is null or 1, the count is
		/// recomputed from the stored values rows; otherwise the stored number is used.
		/// </summary>
		public void BuildFromDB ( int id,Database db, TextBox TextB)
		{
			string a = "Select * from parametro WHERE parametro.id = "+id+";";
			System.Data.DataTable table  = new System.Data.DataTable();
			table = db.GetTable(a);		
			this.shortname = (string) table.Rows[0]["tipoparametro"];
			this.nome =  (string) table.Rows[0]["nomeparametro"];
			int var = (int) table.Rows[0]["estacao"];
			this.html_id = var.ToString();
			this.ValuesURL = (string) table.Rows[0]["url"];
			this.BasicUrl = Regex.Replace(this.ValuesURL,@"\?(.*)+","" ) + '?';
			this.start = (DateTime) table.Rows[0]["datainicio"];
			this.end = (DateTime) table.Rows[0]["datafim"];

			if(table.Rows[0]["nvalores"].GetType()==typeof(System.DBNull))
			{
				string aux2 = "SELECT * from values where values.parametro =" + id.ToString();
				System.Data.DataTable table2  = new System.Data.DataTable();
				table2 = db.GetTable(aux2);		
				this.nvalues = table2.Rows.Count;

			}
			else if((int) table.Rows[0]["nvalores"]==1)
			{
				string aux2 = "SELECT * from values where values.parametro =" + id.ToString();
				System.Data.DataTable table2  = new System.Data.DataTable();
				table2 = db.GetTable(aux2);		
				this.nvalues = table2.Rows.Count;
			}
			else
			{
				this.nvalues =  (int) table.Rows[0]["nvalores"];
			}
			this.mydb = db;
			this.myDbID = id;
			this.myTB = TextB;
			// Relies on mydb, myDbID and myTB being set just above.
			this.GetValues();
		}

		private void GetValues()
		{
			// Holds at most the latest stored row, and it shares that table's schema so new rows
			// can be appended to it.
			ValuesTable = mydb.GetTable("SELECT * from values WHERE parametro =" + myDbID + " ORDER BY data DESC LIMIT 1;");
			string accessurl = "";
			//se a tublea estiver vazia fazer parse normal
			if(ValuesTable.Rows.Count == 0)
			{
				// With nothing stored, only TMAX moves to today, so the URL's own TMIN decides how
				// far back values are fetched.
				this.UpdateValuesURL();
				accessurl = ValuesURL;
			}
			else if(ValuesTable.Rows.Count ==1)
			{
				// With a stored row, TMIN becomes that row's date, so the page starts at the last
				// known value.
				accessurl =  this.GetValuesURL((System.DateTime)ValuesTable.Rows[0]["data"]);
			}
			this.myTB.Text = "Getting Html Data.....";
			HttpDataGet urldata = new HttpDataGet(accessurl);
			string temp  = urldata.strread.ReadToEnd();
			RaldaNor.html_Parser.HtmlData imputs =  new RaldaNor.html_Parser.HtmlData(temp);
			this.myTB.Text = "Reading Header.....";
			// False leaves ValuesURL as set by GetValues.
			ReadHeader(temp,imputs,false);
			this.myTB.Text = "Reading Values.....";
			ReadValuesFromHtml(temp);
			this.myTB.Text = "";

		}
		/// <summary>
		/// Control characters 4 and 5 serve as one-character markers so tags can be matched with
		/// negated character classes. Table ends become marker 4, and the text from the first "Par"
		/// to the next table end is taken as the header. The preceding text is joined to it, rows
		/// and cells are turned into markers, and remaining tags are stripped. Rows with more than
		/// four cells are kept, split into cells.
		/// </summary>
		private void ReadHeader(string html, RaldaNor.html_Parser.HtmlData imputs, bool shortname)
		{
			// simular \\
			string exAllcontents = System.Convert.ToString(System.Convert.ToChar(4));
			string exAllcontents2 = System.Convert.ToString(System.Convert.ToChar(5));
			string escapedtext = Regex.Replace(html,@"\</table\>",exAllcontents,RegexOptions.IgnoreCase);
			
			//descobrir o cabeçalho
			string pattern = "Par[^" + exAllcontents + "]+";
			string parheadingtxt = Regex.Match(escapedtext,pattern,RegexOptions.IgnoreCase).Value;

			//substituir no resto do texto por outro pattern
			escapedtext = Regex.Replace(escapedtext,"Par",exAllcontents2,RegexOptions.IgnoreCase);
			escapedtext = Regex.Match(escapedtext,"[^" + exAllcontents2 + "]+",RegexOptions.IgnoreCase).Value;

			//fazer match anivel do cabeçalho e juntar os indentificadores no inicio de cada linha
			string body = Regex.Match(escapedtext,"[^"+exAllcontents+"]+",RegexOptions.Singleline).Value;
			body = body +"Par"+ parheadingtxt;

			body = Regex.Replace(body,@"\<tr\>",exAllcontents,RegexOptions.IgnoreCase);
			body = Regex.Replace(body,@"\</tr\>",exAllcontents2,RegexOptions.IgnoreCase);

			//fazer match a linhas da tabela
			MatchCollection m1 = Regex.Matches(body,exAllcontents+"[^" + exAllcontents2 + @"]+");

			ArrayList array = new ArrayList();
			foreach(Match linha in m1)
			{
				string temp = Regex.Replace(linha.Value,@"\<td[^\>]+",exAllcontents,RegexOptions.IgnoreCase);
				temp = Regex.Replace(temp,exAllcontents+@"\>",exAllcontents,RegexOptions.IgnoreCase);
				temp = Regex.Replace(temp,@"\</td\>",exAllcontents2,RegexOptions.IgnoreCase);
				temp = Regex.Replace(temp,@"\<[^\>]+","");

				MatchCollection m2 = Regex.Matches(temp,exAllcontents+"[^"+exAllcontents2+"]+");

				// guarda no array$linha this lines with more then 5 pieces
				if(m2.Count > 4)
				{
					string[] line = temp.Split(Convert.ToChar(exAllcontents2));
					array.Add(line);
				}
			}
			// Exactly two qualifying rows are required: the first holds labels and the second
			// holds values.
			if(array.Count != 2)
			{
				throw new HeaderExeption("Empty Page or unable to parse Header");
			}
			string[] column1 = (string[])array[0];
			string[] column2 = (string[])array[1];
			// column2 is indexed by column1's length, so the value row needs at least as many
			// cells as the label row.
			for(int i=0; i<column1.GetLength(0);i++)
			{
				column1[i] = Regex.Replace(column1[i],@"(\<)*(\>)*("+exAllcontents+@")*("+exAllcontents2+@")*","");
				column2[i] = Regex.Replace(column2[i],@"(\<)*(\>)*("+exAllcontents+@")*("+exAllcontents2+@")*","");
				// A label containing "in" lowers start, "Final" raises end, and "val" raises
				// nvalues. Each keeps the extreme across repeated header reads.
				if(Regex.Match(column1[i],"in",RegexOptions.IgnoreCase).Value != "")
				{
					DateTime temp = this.DateHandler(column2[i]);
					if(this.start > temp)
						this.start = temp;
				}
				if(Regex.Match(column1[i],"Final",RegexOptions.IgnoreCase).Value != "")
				{
					DateTime temp = this.DateHandler(column2[i]);
					if(this.end < temp)
						this.end = temp;
				}
				if(Regex.Match(column1[i],"val",RegexOptions.IgnoreCase).Value != "")
				{
					// Throws FormatException if the count cell is not an integer.
					int temp = Convert.ToInt32(column2[i]);
					if(this.nvalues < temp)
						this.nvalues = temp;
				}
			}
			imputs.BuildComonUrl(this.BasicUrl);
			if(shortname == true)
				this.ValuesURL = imputs.ComonUrl;
		}

		/// <summary>
		/// Takes the text from the first "dd/mm/yyyy-hh:mm" stamp onward and splits it at each
		/// "&lt;TR " with attributes. In each piece, the part before the first td is the date and
		/// the next part is the value. Only dates after the stored latest row are added. A
		/// qualifier in the value text is stripped and recorded in column 3: "(&lt;)" gives '&lt;',
		/// "(e)" gives 'e', "()" gives '&gt;', "(V_OS)" gives 'v', "(cv)" gives 'c', and none gives
		/// '='. Columns 0 to 3 are taken as parameter id, date, value and flag.
		/// </summary>
		private void ReadValuesFromHtml(string HTML_text)
		{
			string tabledata = Regex.Match(HTML_text,@"[0-9]{2}/[0-9]{2}/[0-9]{4}-[0-9]{2}:[0-9]{2}(.\n*)+").Value ;

			string[] tablearray = Regex.Split(tabledata,@"<TR\s[^>]+",RegexOptions.IgnoreCase);
			int counter= 0;
			foreach(string campo in tablearray)
			{
				string temp = campo;
				temp = Regex.Replace(temp,@"<\s*FONT[^>]+","",RegexOptions.IgnoreCase);
				temp = Regex.Replace(temp,@">>",">",RegexOptions.IgnoreCase);
				string[] temp2 = Regex.Split(temp,@"<td[^>]+",RegexOptions.IgnoreCase);
				string temp3 = Regex.Replace(temp2[0],@"<(\w*)>","");
				temp3 = Regex.Replace(temp3,"<|>","");
				DateTime temp4 = this.DateHandler(temp3);
				if(ValuesTable.Rows.Count==0 || temp4  > (DateTime)ValuesTable.Rows[0]["Data"])
				{
					DataRow Newrow = this.ValuesTable.NewRow();
					Newrow[0]=myDbID;
					Newrow[1]=temp4;
					temp3 = Regex.Replace(temp2[1],@"<\s*tr(.*)>","",RegexOptions.IgnoreCase);
					temp3 = Regex.Replace(temp3,@"\>","",RegexOptions.IgnoreCase);
					if(Regex.Match(temp3,@"\(<\)",RegexOptions.IgnoreCase).Value !="")
					{
						temp3 = Regex.Replace(temp3,@"\(<\)","",RegexOptions.IgnoreCase);
						Newrow[3]='<';
					}
					else if(Regex.Match(temp3,@"\(e\)",RegexOptions.IgnoreCase).Value !="")
					{
						temp3 = Regex.Replace(temp3,@"\(e\)","",RegexOptions.IgnoreCase);
						Newrow[3]='e';
					}
					else if(Regex.Match(temp3,@"\(\)",RegexOptions.IgnoreCase).Value !="")
					{
						temp3 = Regex.Replace(temp3,@"\(\)","",RegexOptions.IgnoreCase);
						Newrow[3]='>';
					}
					else if(Regex.Match(temp3,@"\(V_OS\)",RegexOptions.IgnoreCase).Value !="")
					{
						temp3 = Regex.Replace(temp3,@"\(V_OS\)","",RegexOptions.IgnoreCase);
						Newrow[3]='v';
					}
					else if(Regex.Match(temp3,@"\(cv\)",RegexOptions.IgnoreCase).Value !="")
					{
						temp3 = Regex.Replace(temp3,@"\(cv\)","",RegexOptions.IgnoreCase);
						Newrow[3]='c';
					}
					else
					{
						Newrow[3]='=';
					}
					try
					{
						// The invariant culture means "." is read as the decimal separator
						// regardless of machine settings.
						Newrow[2]= Convert.ToDouble(temp3, System.Globalization.CultureInfo.InvariantCulture);
					}
					catch(FormatException)
					{
						throw new BodyExeption("Unknown quantifier in Body: " + Regex.Match(temp3,@"(0-9)+",RegexOptions.IgnoreCase).Value);
					}
					this.ValuesTable.Rows.Add(Newrow);
					counter ++;
				}
			}
			// If rows remain beyond those just added, the first is the stored latest row loaded by
			// GetValues and is dropped. For example, 1 stored plus 5 new gives 6 rows, which is
			// more than 5, so the stored one is removed.
			if(ValuesTable.Rows.Count > counter)
			{
				ValuesTable.Rows.RemoveAt(0);
			}
			if(this.nvalues < this.ValuesTable.Rows.Count)
			{
				this.nvalues = this.ValuesTable.Rows.Count;
			}
		}

		/// <summary>
		/// Interval is the TimeSpan from start to end.
		/// </summary>
		private void SetDates(DateTime start, DateTime end)
		{
			this.StartEnd.StartDate = start;
			this.StartEnd.EndDate = end;
			this.StartEnd.Intervall = end - start;
		}

		private void FillVoids()
		{
		}

		/// <summary>
		/// "dd/mm/yyyy-hh:mm" yields day, month, year, hour and minute; "mm/yyyy" yields day 1 at
		/// midnight. Non-numeric parts throw FormatException, and out-of-range parts make the
		/// DateTime constructor throw ArgumentOutOfRangeException.
		/// </summary>
		private DateTime DateHandler(string date)
		{
			int dia=0,hora=0;
			string[] dateandhour= date.Split(new Char [] {'-'});
			string[] dateonly = dateandhour[0].Split(new Char [] {'/'});
			int month;
			int year;
			if(dateonly.Length > 2)
			{
				dia=Convert.ToInt32(dateonly[0]);
				month=Convert.ToInt32(dateonly[1]);
				year =Convert.ToInt32(dateonly[2]);
			}
			else
			{
				dia=1;
				month=Convert.ToInt32(dateonly[0]);
				year =Convert.ToInt32(dateonly[1]);
			}
			int min = 0;
			if(dateandhour.Length >1)
			{
				string[] minutehour = dateandhour[1].Split(new Char [] {':'});
				hora=Convert.ToInt32(minutehour[0]);
				min = Convert.ToInt32(minutehour[1]);
			}

			System.DateTime data1 = new System.DateTime(year,month,dia,hora,min,0,0);
			return data1;
		}

		/// <summary>
		/// Refreshes TMAX first, then sets TMIN to the given date as day-month-year without zero
		/// padding. If the URL has no "&amp;TMIN=" pair, it is returned unchanged.
		/// </summary>
		private string GetValuesURL(System.DateTime startdate)
		{
			this.UpdateValuesURL();
			string datesubs = startdate.Day +"-"+startdate.Month+"-"+startdate.Year;
			string url = System.Text.RegularExpressions.Regex.Replace(this.ValuesURL, "&TMIN=[^&]+", "&TMIN=" + datesubs,
				System.Text.RegularExpressions.RegexOptions.IgnoreCase);
			return url;
		}

		private void UpdateValuesURL()
		{
			// ValuesURL is rewritten in place, so TMAX stays at today for later calls.
			string datetoday = System.DateTime.Today.Day +"-"+ System.DateTime.Today.Month +"-" +System.DateTime.Today.Year;
			this.ValuesURL = System.Text.RegularExpressions.Regex.Replace(this.ValuesURL, "&TMAX=[^&]+", "&TMAX=" + datetoday,
				System.Text.RegularExpressions.RegexOptions.IgnoreCase);
		}

		public string nome;
		public string shortname;
		public string html_id;
		public string LocalUrl;
		public string BasicUrl;
		public string ValuesURL;
		public string Units;
		public int nvalues;
		public System.Data.DataTable ValuesTable;
		public DateTime	start;
		public DateTime	end;
		public int myDbID;
		private Database mydb;
		private TextBox myTB;

	}
}
