using System;
using System.Data;
using System.IO;
using System.Text.RegularExpressions;
using System.Text;
using System.Collections;

namespace RaldaNor
{
	public class XLS_Writer
	{

		//full file
		private string FileHeader;
		private string FileFooter;
		private string MainBody;

		//for each sheet in the file
		private int curSheetn;
		private string sheetHeader;
		private string sheetBody;
		private string sheetFooter;
		private string tableheader;

		private string output;

		private ArrayList MyTablesColection;
		private ArrayList CurrentHeaders;
		private string currentSheetname;


		public XLS_Writer()
		{
			FileHeader = "<?xml version='1.0'?>\n<?mso-application progid='Excel.Sheet'?>\n<Workbook xmlns='urn:schemas-microsoft-com:office:spreadsheet'\nxmlns:o='urn:schemas-microsoft-com:office:office'\nxmlns:x='urn:schemas-microsoft-com:office:excel'\nxmlns:ss='urn:schemas-microsoft-com:office:spreadsheet'\nxmlns:c='urn:schemas-microsoft-com:office:component:spreadsheet'\nxmlns:html='http://www.w3.org/TR/REC-html40'>\n<DocumentProperties xmlns='urn:schemas-microsoft-com:office:office'>\n<Version>11.5606</Version>\n</DocumentProperties>\n<ExcelWorkbook xmlns='urn:schemas-microsoft-com:office:excel'>\n<WindowHeight>10005</WindowHeight>\n<WindowWidth>10005</WindowWidth>\n<WindowTopX>120</WindowTopX>\n<WindowTopY>135</WindowTopY>\n<ProtectStructure>False</ProtectStructure>\n<ProtectWindows>False</ProtectWindows>\n</ExcelWorkbook>\n<Styles>\n<Style ss:ID='Default' ss:Name='Normal'>\n<Alignment ss:Vertical='Bottom'/>\n<Borders/>\n<Font/>\n<Interior/>\n<NumberFormat/>\n<Protection/>\n</Style>\n<Style ss:ID='s21'>\n<NumberFormat ss:Format='dd/mm/yyyy\\ h:mm;@'/>\n</Style>\n</Styles>";
			FileFooter = "<c:ComponentOptions>\n<c:Label>\n<c:Caption>Microsoft Office Spreadsheet</c:Caption>\n</c:Label>\n<c:PreventPropBrowser/>\n<c:MaxHeight>80%</c:MaxHeight>\n<c:MaxWidth>80%</c:MaxWidth>\n<c:NextSheetNumber>6</c:NextSheetNumber>\n</c:ComponentOptions>\n<x:WorkbookOptions>\n<c:OWCVersion>10.0.0.4109   </c:OWCVersion>\n</x:WorkbookOptions>\n</Workbook>";
			curSheetn = 0;
			output = this.FileHeader;

		}

		/// <summary>
		/// Each call appends one worksheet to the in-memory output. WriteFile must come last
		/// because it appends the closing footer.
		/// </summary>
		public void WriteSheet(ArrayList MyTables,string SheetName,ArrayList Headers)
		{
			MyTablesColection = MyTables;
			currentSheetname = SheetName;
			CurrentHeaders = Headers;
			writeSheet();
		}

		private void writeSheet( )
		{

			buildTableHeaders();
			DataTable MTable = mergeTables();
			sheetBody = DataTableToXLS(MTable);
			// Forward and back slashes are replaced with underscores, and the name is escaped for
			// the attribute.
			string sheetname = Regex.Replace(currentSheetname, "/", "_");
			sheetname = Regex.Replace(sheetname, @"\\", "_");
			sheetHeader = "<Worksheet ss:Name='" + System.Security.SecurityElement.Escape(sheetname) + "'>\n";
			sheetFooter = "<WorksheetOptions xmlns='urn:schemas-microsoft-com:office:excel'>\n<Selected/>\n<Panes>\n<Pane>\n<Number>3</Number>\n<ActiveRow>2</ActiveRow>\n<ActiveCol>2</ActiveCol>\n</Pane>\n</Panes>\n<ProtectObjects>False</ProtectObjects>\n<ProtectScenarios>False</ProtectScenarios>\n<x:ViewableRange>R1:R262144</x:ViewableRange>\n<x:Selection>R1C1</x:Selection>\n</WorksheetOptions>\n<c:WorksheetOptions>   </c:WorksheetOptions>\n</Worksheet>\n";

			output += sheetHeader;
			output += sheetBody;
			output += sheetFooter;
		}

		private void buildTableHeaders()
		{
			string aux = "<Row>\n";
			int indx = 1;
			int i = CurrentHeaders.Count-1;
			string parm;
			foreach(DataTable dt in MyTablesColection)
			{
				// Headers are taken in reverse, header i over table i. This needs one header per
				// table, or the index goes out of range.
				parm = (string)CurrentHeaders[i];
				aux =  aux + "<Cell ss:Index='" + indx + "'><Data ss:Type='String'>" + System.Security.SecurityElement.Escape(parm) + "</Data></Cell>\n";
				// Each header cell is placed at the first column of its table, and the merged
				// sheet holds the last table's columns first. Tables of 3 and then 2 columns put
				// the second header at column 1 and the first at column 3.
				indx += ((DataTable)MyTablesColection[i]).Columns.Count;
				i--;
			}
			aux += "</Row>\n";
			tableheader = aux;
		}
		private DataTable mergeTables()
		{
			//multiples tablas con multiples estaciones correspondientes a un parametro(i.e el parametros humedad, de las estaciones gd y cbg1)
			//el objetivo es lograr una unica tabla que se puede exportar como archivo excel. se puede construir 
			//una tabla con los encabezados correspondientes a cada parametro y estacion. para concatenar los datos
			//habria que rellanar con 0 o nulls los espacios sin datos. en este caso preferi hacer un unico dataset y 
			//hacer un merge de cada tabla
			//entonces construyo la tabla final con las columnas id que es el key, time y una por cada estacion para cada parametro

			DataTable FinalTable = new DataTable("FinalTable");
			DataColumn clave = new DataColumn("id",System.Type.GetType("System.Int32"),"");
			clave.AutoIncrement = true;
			FinalTable.Columns.Add(clave);			
			FinalTable.PrimaryKey = new DataColumn[]{clave};
			int j;
			foreach(DataTable dt in MyTablesColection)
			{
				foreach(DataColumn fcol in FinalTable.Columns)
				{
					//Busco si hay otra columna que tenga el mismo nombre
					j = 0;
						
						if(CheckColNames(dt,fcol.ColumnName))
							//le agrego un sufijo para diferenciarla
						{
							// A clashing column in dt gets the first free suffix: with "x" and
							// "x_0" already present, "x" becomes "x_1". The new column added below
							// then takes the bare name.
							while(CheckColNames(dt,fcol.ColumnName + "_" + j.ToString()))
								j++;
							DataColumn ncol = dt.Columns[fcol.ColumnName];
							ncol.ColumnName = ncol.ColumnName + "_" + j.ToString();
						}
					
					{
						if(fcol.ColumnName!="id")
						{
							// A column is added to dt for each non-"id" column of FinalTable, so
							// after the merge every table carries every earlier table's columns.
							DataColumn ccol= new DataColumn(fcol.ColumnName,fcol.DataType);
							dt.Columns.Add(ccol);
						}
					}

				}
				
				//la tabla destino ya tiene todas las columnas. ahora hago un merge de cada tabla sobre la final
				DataTable tdcopy = dt.Clone();
				DataColumn clave2 = new DataColumn("id",System.Type.GetType("System.Int32"),"");
				clave2.AutoIncrement = true;
				tdcopy.Columns.Add(clave2);
				DataSet ds = new DataSet("myDataSet");
				ds.Tables.Add(tdcopy);
				ds.AcceptChanges();
				ds.Merge(dt,false,MissingSchemaAction.Add);
				// The key is set only after the first merge. That merge only loads dt's rows into
				// the copy, each taking a fresh id.
				tdcopy.PrimaryKey = new DataColumn[]{tdcopy.Columns["id"]};
				ds.Tables[0].TableName = FinalTable.TableName;
				
				ds.AcceptChanges();
				// The id key on both sides is auto-increment from zero, so rows line up by
				// position: row n of each table lands on the same id. A table with more rows adds
				// extra ids.
				ds.Merge(FinalTable,false,MissingSchemaAction.Add);
				// Copy detaches the result from the dataset. DataTableToXLS puts it into a new
				// DataSet, and a table can belong to only one.
				FinalTable = ds.Tables[0].Copy();
				
			}
			return(FinalTable);
		}

		private String DataTableToXLS(DataTable FinalTable)
		{
			DataSet ds = new DataSet();
			ds.Tables.Add(FinalTable);
			int indx=0;
			if(CheckColNames(FinalTable,"Data"))
				//le agrego un sufijo para diferenciarla
			{
				while(CheckColNames(FinalTable,"Data" + "_" + indx.ToString()))
					indx++;
				DataColumn ncol = FinalTable.Columns["Data"];
				ncol.ColumnName = ncol.ColumnName + "_" + indx.ToString();
			}
			if(CheckColNames(FinalTable,"Row"))
				//le agrego un sufijo para diferenciarla
			{
				while(CheckColNames(FinalTable,"Row" + "_" + indx.ToString()))
					indx++;
				DataColumn ncol = FinalTable.Columns["Row"];
				ncol.ColumnName = ncol.ColumnName + "_" + indx.ToString();
			}
			if(CheckColNames(FinalTable,"Cell"))
				//le agrego un sufijo para diferenciarla
			{
				while(CheckColNames(FinalTable,"Cell" + "_" + indx.ToString()))
					indx++;
				DataColumn ncol = FinalTable.Columns["Cell"];
				ncol.ColumnName = ncol.ColumnName + "_" + indx.ToString();
			}
			string aux2;
			string aux = ds.GetXml();
			aux = Regex.Replace(aux, @"<(/)*NewDataSet>\s*", "");
			// Row tags come from the table name, which mergeTables sets to "FinalTable" whenever
			// at least one table is merged.
			aux2 = Regex.Replace(aux, @"<" + ds.Tables[0].TableName + ">", @"<Row>");
			aux2 = Regex.Replace(aux2, @"</" + ds.Tables[0].TableName + ">", @"</Row>");

			
			//ver formato de fechas
			for(indx = 0;indx < FinalTable.Columns.Count; indx++)
			{
				if(FinalTable.Columns[indx].DataType.ToString() == "System.DateTime")
				{
					// Only the first DateTime column triggers this, but the replace runs over the
					// whole body: every time of day keeps its seconds, written ".000", and loses
					// any fraction and offset.
					aux2 = Regex.Replace(aux2, @"(T[0-9]{2}:[0-9]{2}:[0-9]{2})(\.[0-9]+)?([+-][0-9]{2}:[0-9]{2}|Z)?<", "$1.000<");
					break;
				}
			}
			//columnas de remplazo
			indx=1;
			foreach(DataColumn MyColumn in FinalTable.Columns)
			{
				string t = MyColumn.DataType.ToString();
				string data;
				string strstyle="";
				switch (t) 
				{
					case "System.DateTime": 
						data = "<Data ss:Type='DateTime'>";
						strstyle = " ss:StyleID='s21'";
						break; 
					case "System.Double": 
						data = "<Data ss:Type='Number'>";
						break; 
					case "System.Int32":
						data = "<Data ss:Type='Number'>";
						break;
					default:
						data = "<Data ss:Type='String'>";
						break;
				}
				// Cell tags are found by text match on the column name as the XML writes it, so
				// "Data", "Row" and "Cell" columns are renamed first. Otherwise rewriting them would
				// hit the markup this loop inserts.
				string tag = Regex.Escape(System.Xml.XmlConvert.EncodeLocalName(MyColumn.ColumnName));
				aux2 = Regex.Replace(aux2, @"<" + tag + ">", "<Cell ss:Index='" + indx + "'" + strstyle + ">"+ data );
				aux2 = Regex.Replace(aux2, @"</" + tag + ">", @"</Data></Cell>");
				indx ++;
			}
			// The row count adds one for the header row; the column count includes the id key
			// column.
			string mainbody = "<Table ss:ExpandedColumnCount='" + FinalTable.Columns.Count + "' ss:ExpandedRowCount='" + (FinalTable.Rows.Count + 1) + "' \nx:FullColumns='1' x:FullRows='1'>\n" + tableheader+aux2 + "</Table>";
			return(mainbody);
		}
		public void WriteFile(string filename)
		{
			// The footer is added on every call, so calling this twice writes a second footer.
			output = output + FileFooter;
			StreamWriter sw1  = new StreamWriter(filename,false,System.Text.Encoding.UTF8);
			sw1.Write(output);
			sw1.Close();
		}



		private bool CheckColNames(DataTable dt,string colname)
		{
			bool result=false;
			for(int i=0; i<dt.Columns.Count;i++)
			{
				if(dt.Columns[i].ColumnName == colname)
				{
					result =true;
					break;
				}
			}
			return(result);
		}

	}
}
