/*
 * Raised when a web address still gives no response after repeated download attempts; the message
 * is also kept in ExceptionMessage.
 */
using System;

namespace RaldaNor

{
	/// <summary>
	/// URLTimeoutException.
	/// </summary>

	public class GetURLTimeoutException : Exception 
	{ 

		public string ExceptionMessage;

		public GetURLTimeoutException (string str) : base(str)
		{ 
			ExceptionMessage = str;
		}

	}
}
