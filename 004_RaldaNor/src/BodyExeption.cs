/*
 * Exception whose message is also kept in the public ExceptionMessage field.
 */
using System;

namespace RaldaNor

{
	/// <summary>
	/// BodyExeption.
	/// </summary>

	public class BodyExeption : Exception 
	{ 
		public string ExceptionMessage;

		public BodyExeption(string str) : base(str)
		{ 
			ExceptionMessage = str;
		}

	}
}
