using System;
using System.Windows.Forms;
using Npgsql;

namespace RaldaNor.DB_Structure
{
	/// <summary>
	/// Esta clase es para almacenar los datos del intervalo temporal que debe mostrarse.
	/// Es necesario guardar:
	///						Fecha inicio
	///						Fecha final
	///						Intervalo.
	/// </summary>
	public struct TimeInterval
	{
		/// <summary>
		/// Fecha inicio
		/// </summary>
		public DateTime StartDate;
		/// <summary>
		/// Fecha final
		/// </summary>
		public DateTime EndDate;
		/// <summary>
		/// Intervalo
		/// </summary>
		public TimeSpan Intervall;
	}

	/// <summary>
	/// Esta clase es para guardar los datos de tipo de parámetro sacado de la DB.
	/// Es necesario guardar:
	///						Nombre
	///						Id
	///						Unidades
	///						Estación a la que está atado
	/// </summary>
	public struct parametertype
	{
		/// <summary>
		/// Nombre del parámetro
		/// </summary>
		public string name;
		/// <summary>
		/// Id del parámetro
		/// </summary>
		public string id;
		/// <summary>
		/// Unidades de medida
		/// </summary>
		public string units;
		/// <summary>
		/// Datos de la estación a la que está asociado
		/// </summary>
		public stationtype sttype;
	}

	/// <summary>
	/// Esta clase esta para guardar los datos de tipo de estacion sacado de la DB.
	/// Es necesario guardar:
	///						Nombre
	///						Id
	/// </summary>
	public struct stationtype
	{
		/// <summary>
		/// Nombre de la estación
		/// </summary>
		public string name;
		/// <summary>
		/// Id de la estación
		/// </summary>
		public string id;
	}
}
