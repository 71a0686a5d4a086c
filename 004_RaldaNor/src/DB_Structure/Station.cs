/*
 * Builds a station record either from a scraped station page or from a stored Estacao row, and
 * both paths fetch the page again, parse its form into HtmlData and derive the shared query URL
 * from it. The order matters: the station URL is settled first, and BuildComonUrl must run before
 * GetPosition and BuildParameters, because both start from ComonUrl. GetPosition swaps the SCRIPT
 * argument to reach a site-info page and scrapes its X and Y coordinates into a geometry
 * expression. BuildParameters makes one Parameter per option of each select list, and StationTypes
 * gathers the distinct code/name pairs that a page's select lists offer.
 */
#region Using Libraries

using System;
using System.Collections;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;
using RaldaNor.html_Parser;
using System.Text.RegularExpressions;
using Npgsql;
using NpgsqlTypes;
#endregion


namespace RaldaNor.DB_Structure
{
    public class Station
    {
        public string Html_id;
        public string nome;
        public string shortname;
        public string basicURL;              //http://snirh.cyvolor.pt/cgi-bin/snirh/NphNewData.cgi? <- se bem que depois passa por uma frame
        public  string url;
        public  stationtype MyType;
        public string BasinID;
        /// <summary>
        /// Holds Parameter objects; both build paths replace it with an empty list and fill it only
        /// when parameters are requested.
        /// </summary>
        public ArrayList MyParameters;

        //position vars
        public string WKTpositions;
        /// <summary>
        /// The site-info URL last fetched by GetPosition; the coordinates scraped from that page
        /// end up in WKTpositions.
        /// </summary>
        public string positionURL;
        
        public Station()
        {

        }
        public void BuildStationFromHtml(string basicurl, 
                                        string localurl, 
                                        string basinID,
                                        string  name, 
                                        string Html_id,
                                        string stationtypeName, 
                                        string stationtypeID, 
                                        bool getparameters, 
                                        ParameterTypes PTT, 
                                        ProgressBar PBarParametros)
        {
            
            // Drops everything from the first whitespace-hyphen onward, so "ABC - River X" gives
            // shortname "ABC"; a name without " -" is kept whole.
            shortname = Regex.Replace(name, @"\s-(.*)+", "", RegexOptions.IgnoreCase);
            // The greedy match removes everything up to the last " - ", so "ABC - River X" gives
            // "River X"; with no separator the full name stays.
            nome = Regex.Replace(name, @"(.)+\s-\s", "", RegexOptions.IgnoreCase);

            // nome is empty only when nothing follows the last " - " (e.g. "ABC - "), and then the
            // short name is used instead.
            if(nome == "")
                nome = shortname;

            BasinID = basinID;

            this.Html_id = Html_id;
            basicURL = basicurl;
            // This runs before the fetch below, so the page is requested with the adjusted start
            // date.
            url = CheckDates(localurl); //sets beggining of time series to 1930 if time ser default is smaller
            MyType = new stationtype();
            MyType.id = stationtypeID;
            MyType.name = stationtypeName;

            HttpDataGet MyData = new HttpDataGet(url);
            string htmlData = MyData.strread.ReadToEnd();
            HtmlData imputs = new HtmlData(htmlData);
            // ComonUrl has to exist before GetPosition and BuildParameters, which both build their
            // requests from it.
            imputs.BuildComonUrl(basicURL);

            //update parameters
             PTT.addParameters(imputs, stationtypeName, stationtypeID);
            
             //get station position
            GetPosition(imputs);

             // The list is reset even when parameters are not requested, so callers get an empty
             // list rather than an earlier one.
             MyParameters = new ArrayList();
             if (getparameters)
             {
                 BuildParameters(imputs, PBarParametros);
             }
        }

        private void BuildParameters(HtmlData imputs, ProgressBar PBarParametros)
        {
            // The progress bar is reset for each select list, so it tracks only the list being
            // processed.
            foreach (select sel in imputs.OptionsCol)
            {
                //imputs must be the same in all options
                //go throug all options
                PBarParametros.Maximum = sel.OptionsC.Count; PBarParametros.Minimum = 0;PBarParametros.Value = 0;PBarParametros.Step = 1;
                foreach(datapair dpar in sel.OptionsC)
                {
                    // Each request is the shared input query plus this select's name and the
                    // option value.
                    string localUrl = imputs.ComonUrl + "&" + sel.key + "=" + dpar.valor;
                    Parameter MyPar = new Parameter();
                    MyPar.buildfromHtml(basicURL, localUrl, dpar.name, dpar.valor);
                    MyParameters.Add(MyPar);
                    PBarParametros.PerformStep();
                }
                
            }
        }

        private void FillParameters()
        {
            
        }
        private void GetPosition(HtmlData imputs)
        {
            positionURL = imputs.ComonUrl;
            // Every SCRIPT= value is replaced by siteinfo while the other inputs are kept, so the
            // same query reaches the site-info page.
            positionURL = Regex.Replace(positionURL, @"SCRIPT=[^&]+", "SCRIPT=siteinfo", RegexOptions.IgnoreCase);
            HttpDataGet MyPosition = new HttpDataGet(positionURL); 
            string htmlData = MyPosition.strread.ReadToEnd();
            // Removing newlines and tabs puts each table row on one line, so the single-line
            // patterns below can span it.
            htmlData = Regex.Replace(htmlData, @"\n+", "");
            htmlData = Regex.Replace(htmlData, @"\t+", "");
            

            // Takes the text from "Coord. X" to the end, marks each row end with @, keeps only the
            // first row, then picks a 4 to 6 digit number between > and <; "<b> 181550 </b>"
            // yields "181550".
            Match MyMatch = Regex.Match(htmlData, "Coord. X(.*)+", RegexOptions.IgnoreCase);
            string line = Regex.Replace(MyMatch.Value, "\\</tr>", "@", RegexOptions.IgnoreCase);
            MyMatch = Regex.Match(line, "Coord. X[^@]+", RegexOptions.IgnoreCase);
            MyMatch = Regex.Match(MyMatch.Value, @"\>\s*[0-9]{4,6}\s*\<", RegexOptions.IgnoreCase);
            line = Regex.Replace(MyMatch.Value, @"\>\s*", "");
            line = Regex.Replace(line, @"\s*\<", "");
            // A missing or non-matching coordinate becomes 0 rather than an empty token in the
            // point text.
            if (line == "")
                line = "0";

            Match MyMatchY = Regex.Match(htmlData, "Coord. Y(.*)+", RegexOptions.IgnoreCase); //<tr><td align=right>Coord. Y&nbsp;&nbsp;&nbsp;&nbsp;</td><td><b> 181550 </b></td></tr>
            string lineY = Regex.Replace(MyMatchY.Value, "\\</tr>", "@", RegexOptions.IgnoreCase);
            MyMatchY = Regex.Match(lineY, "Coord. Y[^@]+", RegexOptions.IgnoreCase);
            MyMatchY = Regex.Match(MyMatchY.Value, @"\>\s*[0-9]{4,6}\s*\<", RegexOptions.IgnoreCase);
            lineY = Regex.Replace(MyMatchY.Value, @"\>\s*", "");
            lineY = Regex.Replace(lineY, @"\s*\<", "");
            if (lineY == "")
                lineY = "0";
            // With X 181550 and no Y found, this gives "GeometryFromText( 'POINT( 181550 0 )', -1
            // )".
            WKTpositions = "GeometryFromText( 'POINT( " + line + " " + lineY + " )', -1 )";

        }
        private string CheckDates(string url)
        {
            string FinalUrl = "";
            // Takes the TMIN argument up to the next &, then strips the day and month to leave the
            // year: "&TMIN=15-03-1920" gives "1920".
            Match MyMatch = Regex.Match(url, "&TMIN=[^&]+", RegexOptions.IgnoreCase);
            string isoutDate = Regex.Replace(MyMatch.Value, "&TMIN=[0-9]{2}-[0-9]{2}-", "");
            // Years before 1930 are raised to 01-01-1930 and later dates pass through unchanged;
            // with no TMIN argument the year text is empty and Convert.ToInt32 throws.
            if (System.Convert.ToInt32(isoutDate) < 1930)
            {
                FinalUrl = Regex.Replace(url, "&TMIN=[0-9]{2}-[0-9]{2}-[0-9]{4}", "&TMIN=01-01-1930");
            }
            else
                FinalUrl = url;

            return FinalUrl;


        }



        public void UPdateStation(int MYID, bool getParameters, Database db, ProgressBar PBarParametros)
        {
            // Reads one Estacao row by id; an id with no row makes Rows[0] throw.
            DataTable dt = db.GetTable("Select * From Estacao WHERE Estacao.MYID = " + MYID);
            

            // Columns are read by position (1 short name, 2 HTML id, 3 URL, 5 name, 6 type id, 7
            // basin id), so the table's column order must match and the casts need string and int
            // values.
            shortname = (string)dt.Rows[0][1];
            int temp = (int)dt.Rows[0][2];
            Html_id = temp.ToString();
            url = (string)dt.Rows[0][3];
            nome = (string)dt.Rows[0][5];
            temp = (int)dt.Rows[0][7];
            BasinID = temp.ToString();


            
            // Keeps the stored URL up to and including its '?', so "a.cgi?X=1&Y=2" gives "a.cgi?".
            basicURL = Regex.Replace(url, @"\?[^\s]+", "?");

            // Unlike BuildStationFromHtml, only the type id is set: the name stays unset, the
            // stored URL is used without the date check and no parameter-type list is updated.
            MyType = new stationtype();
            temp = (int)dt.Rows[0][6];
            MyType.id = temp.ToString();

            
            HttpDataGet MyData = new HttpDataGet(url);
            string htmlData = MyData.strread.ReadToEnd();
            HtmlData imputs = new HtmlData(htmlData);
            imputs.BuildComonUrl(basicURL);

            //get station position
            GetPosition(imputs);

            MyParameters = new ArrayList();
           if (getParameters)
           {
               BuildParameters(imputs, PBarParametros);
           }
        }

    }


    /// <summary>
    /// mantains a relation between station Type code and its name and
    /// can do reverse transformations
    /// </summary>
    public class StationTypes
    {
        /// <summary>
        /// Holds stationtype entries in first-seen order, each name and id pair at most once.
        /// </summary>
        public ArrayList myStationsTypes;
        public StationTypes()
        {
            myStationsTypes = new ArrayList();
        }

        /// <summary>
        /// Scans every option of every select list in the page and adds each pair not yet present.
        /// A pair counts as present only when both name and id match, so the same id under another
        /// name is added again, and each check scans the whole list.
        /// </summary>
        public  void AddStationTypes(HtmlData imputs)
        {
            bool exists;
            foreach(select s in imputs.OptionsCol)
            {
                foreach(datapair dp in s.OptionsC)
                {
                    exists = false;
                    foreach (stationtype caddstt in myStationsTypes)
                    {
                        if ((dp.name == caddstt.name) && (dp.valor == caddstt.id)) 
                        {
                            exists = true;
                        }
                    }
                    if (!exists)
                    {
                        stationtype newSt = new stationtype();
                        newSt.name = dp.name; 
                        newSt.id = dp.valor;
                        myStationsTypes.Add(newSt);
                    }

                }
            }
        }

    }

   

}
