using System.Windows.Forms;
using System.Collections;

namespace RaldaNor.html_Parser
{
	/// <summary>
	/// Structura auxiliar para guardar un par Clave=Valor.
	/// </summary>
	public struct datapair
	{
		/// <summary>
		/// Clave.
		/// </summary>
		public string name;
		/// <summary>
		/// Valor asociado a la clave.
		/// </summary>
		public string valor;
	}

	/// <summary>
	/// Structura auxiliar para guardar datos de Combobox.
	/// </summary>
	public struct select
	{
		/// <summary>
		/// Lista de opciones disponibles en el combobox.
		/// </summary>
		public ArrayList OptionsC;
		/// <summary>
		/// Clave del combobox.
		/// </summary>
		public string key;
	}
}
