/*
 * Collects distinct parameter types, each tagged with a station type, into MyParameters. Entries
 * come either from parsed HTML select options or from database rows.
 */
using RaldaNor.html_Parser;
using System.Collections;

namespace RaldaNor.DB_Structure
{
	/// <summary>
	/// Summary description for ParameterTypes.
	/// </summary>
	public class ParameterTypes
	{
		public ParameterTypes()
		{
			MyParameters = new ArrayList();
		}

		/// <summary>
		/// For HTML entries, a duplicate is one with the same name and id, whatever its station
		/// type. The first station type seen for an entry is kept.
		/// </summary>
		public void addParameters (HtmlData imputs,string stTypeName,string stTypeId)
		{
			bool hasit = false;
			parametertype temp;
			foreach(RaldaNor.html_Parser.select  current in imputs.OptionsCol)
			{
				//already there or add?

				//loops nos parametros para estações
				foreach(RaldaNor.html_Parser.datapair currentype in current.OptionsC)
				{
					hasit = false;
					foreach(parametertype checker in MyParameters)
					{
						if(currentype.name == checker.name && currentype.valor == checker.id)
						{
							hasit = true;
						}
					}
					if(!hasit)
					{
						temp = new parametertype();
						temp.name =  currentype.name;
						temp.id = currentype.valor;
						temp.sttype.name = stTypeName;
						temp.sttype.id = stTypeId;
						this.MyParameters.Add(temp);
					}
				}
			}
		}

		/// <summary>
		/// For database entries, the station type id is also part of the duplicate check, so the
		/// same parameter can appear once per station type.
		/// </summary>
		public void addDBParameters (string name,string id,string stTypeId)
		{
			bool hasit = false;
			parametertype temp;
			foreach(parametertype current in MyParameters)
			{
				if(name == current.name && id == current.id && stTypeId == current.sttype.id)
				{
					hasit = true;
				}
			}
			if(!hasit)
			{
				temp = new parametertype();
				temp.name =  name;
				temp.id =  id;
				temp.sttype.id = stTypeId;
				MyParameters.Add(temp);
			}
			hasit = false;
		}

		public System.Collections.ArrayList MyParameters;
	}
}
