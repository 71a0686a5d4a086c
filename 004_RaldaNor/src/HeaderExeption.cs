/*
 * Exception whose message is also kept in the public ExceptionMessage field.
 */
using System;

namespace RaldaNor

{
	/// <summary>
	/// HeaderExeption.
	/// </summary>
	public class HeaderExeption : Exception 
	{ 
		public string ExceptionMessage;

		public HeaderExeption(string str) : base(str)
		{ 
			ExceptionMessage = str;
		}

	}
}
