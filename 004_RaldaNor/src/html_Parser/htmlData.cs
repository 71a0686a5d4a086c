/*
 * Parses an HTML page with regular expressions into INPUT name/value pairs and into SELECT lists
 * with their options. A page with exactly one FRAME tag is not parsed itself: its SRC is appended
 * to a fixed base address, and that page is fetched and parsed instead. A page with two or more
 * frames leaves both collections empty. BuildComonUrl then turns the inputs into a query prefix
 * that callers extend with a select name and an option value.
 */
#region Libraries Using


using System;
using System.Collections;
using System.Text.RegularExpressions;
using Npgsql;
#endregion

namespace RaldaNor.html_Parser
{

	
	
	
	public class HtmlData
	{
		
		public ArrayList OptionsCol;
		public ArrayList ImputCol;
  
		public string ComonUrl;
		public HtmlData(string html_text)
		{
			OptionsCol = new ArrayList();
			ImputCol = new ArrayList();
			
			string parttern = @"\<\s*FRAME\s[^\>]+";
			MatchCollection MyMatches = Regex.Matches(html_text, parttern, RegexOptions.IgnoreCase);
			
			if(MyMatches.Count == 0)
			{
				BuildValues(html_text);
				BuildOptions(html_text);
				
			}
			else if(MyMatches.Count == 1)
			{
				// The SRC value is taken up to the first space or quote, so SRC="data.cgi?A=1"
				// gives "data.cgi?A=1", which is then treated as relative.
				Match MYframe = Regex.Match(MyMatches[0].Value, "SRC\\s*=\\s*[\"]*?[^\\s\"]+", RegexOptions.IgnoreCase);
				string tempurl = Regex.Replace(MYframe.Value, "SRC\\s*=\\s*[\"]*", "", RegexOptions.IgnoreCase);
				tempurl = @"http://snirh.cyvolor.pt/cgi-bin/snirh/" + tempurl;
				HttpDataGet MyData = new HttpDataGet(tempurl);
				string newHtml = MyData.strread.ReadToEnd();
				
				BuildValues(newHtml);
				BuildOptions(newHtml);
			}
			

		}
		
		private void BuildOptions(string html_text)
		{
			
			
			// The lazy match stops at the first closing SELECT, so each select list is matched on
			// its own.
			string parttern =  @"\<\s*SELECT(.\n*)+?\</\s*SELECT\s*\>";
            MatchCollection matches = Regex.Matches(html_text , parttern, RegexOptions.IgnoreCase);
		
			foreach(Match mtc in matches)
            {
				// select and datapair are filled field by field without new, which C# allows only
				// for structs, so each Add stores a boxed copy.
				select MYSelect;
				MYSelect.OptionsC = new ArrayList();
				
				//get select value
				Match keyMatch = Regex.Match(mtc.Value, "\\<\\s*SELECT[^\\>]+", RegexOptions.IgnoreCase);
				MYSelect.key = Regex.Replace(keyMatch.Value , "\\n", " " , RegexOptions.IgnoreCase);
				keyMatch = Regex.Match(MYSelect.key, "NAME\\s*=\\s*[\"]*?[^\\s\"]+", RegexOptions.IgnoreCase);
				// Takes the NAME value up to the first space or quote; a select without NAME gets
				// an empty key.
				MYSelect.key = Regex.Replace(keyMatch.Value, "NAME\\s*=\\s*[\"]*", "", RegexOptions.IgnoreCase);
				
				//get values and names
				
				string Mytext = Regex.Replace(mtc.Value, "\\</\\s*OPTION\\s*\\>","</OPTION>@", RegexOptions.IgnoreCase);
				// Once an @ follows each closing OPTION, each match runs from an opening OPTION to
				// that mark, giving one option per match.
				MatchCollection LineMatch = Regex.Matches(Mytext, "\\<\\s*OPTION[^@]+", RegexOptions.IgnoreCase);
				
				foreach(Match mtcline in LineMatch)
				{
					Match mtchvalue = Regex.Match(mtcline.Value, "VALUE\\s*=\\s*[\"]*?[^\\s\"\\>]+", RegexOptions.IgnoreCase);
					string value = "";
					value = Regex.Replace(mtchvalue.Value, "VALUE\\s*=\\s*[\"]*", "",RegexOptions.IgnoreCase );
					// The display text is whatever lies between the first > and the last </ of the
					// option, so <OPTION VALUE="12">Rain</OPTION> gives value "12" and name
					// "Rain".
					mtchvalue = Regex.Match(mtcline.Value, "\\>(.*)+\\</",RegexOptions.IgnoreCase);
					string cname = "";
					cname = Regex.Replace(mtchvalue.Value, "\\>", "" , RegexOptions.IgnoreCase);
					cname = Regex.Replace(cname, "\\</", "" , RegexOptions.IgnoreCase);
					datapair MYpar;
					
					MYpar.name = cname;
					MYpar.valor = value;
					
					MYSelect.OptionsC.Add(MYpar);
				}
				OptionsCol.Add(MYSelect);
				
            }
			
			
		}
		private void BuildValues(string html_text)
		{
			string parttern = @"\<\s*INPUT[^>]+\>";
			MatchCollection matches = Regex.Matches(html_text, parttern , RegexOptions.IgnoreCase);
			
			foreach(Match mtc in matches)
			{
				// A missing NAME or VALUE attribute leaves that field empty, since a failed match
				// has an empty Value.
				Match mtchname = Regex.Match(mtc.Value, "NAME\\s*=\\s*[\"]*?[^\\s>\"]+" , RegexOptions.IgnoreCase);
				datapair pair;
				pair.name = Regex.Replace(mtchname.Value, "NAME\\s*=\\s*[\"]*", "", RegexOptions.IgnoreCase);
				mtchname = Regex.Match(mtc.Value, "VALUE\\s*=\\s*[\"]*?[^\\s>\"]+" , RegexOptions.IgnoreCase);
				pair.valor = Regex.Replace(mtchname.Value, "VALUE\\s*=\\s*[\"]*", "", RegexOptions.IgnoreCase);
				ImputCol.Add(pair);
			}
			
		}
		/// <summary>
		/// Appends "name=value&amp;" for each input, the value escaped for the URL, e.g. base
		/// "x.cgi?" with inputs (A,"1") and (B,"") gives "x.cgi?A=1&amp;B=0&amp;". An empty value
		/// becomes 0; a nameless input with a value is skipped.
		/// </summary>
		public void BuildComonUrl(string basicUrl)
		{
			
			// Starting again from basicUrl means repeated calls do not pile up inputs.
			this.ComonUrl = basicUrl;
			foreach (datapair dap in ImputCol)
			{
				if(dap.valor == "")
				{
					ComonUrl = ComonUrl + dap.name + "=0&";	
				}
				else if(dap.name != "")
				    ComonUrl = ComonUrl + dap.name + "=" + Uri.EscapeDataString(dap.valor) + "&";
			}
		}
	}
}
