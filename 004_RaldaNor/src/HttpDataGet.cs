using System.Net;
using System.Threading;
using System.IO;
using System.Text;



namespace RaldaNor
{
	/// <summary> HttpDataGet opens a web address and exposes its content
	/// as a text reader, retrying when the server does not respond. </summary>
	public class HttpDataGet
	{
		
		private WebClient myclient;
		private Stream mystream;
		public StreamReader strread;

		public HttpDataGet(string url)
		{
			
			
			

			//Open Data Stream.
			myclient = new WebClient();
			for (int i=0; i <10;  ++i)
			{
				try{
					mystream = new MemoryStream(myclient.DownloadData(url));
					i=10;
				}
				catch(WebException)
				{
					if (i < 9)
					{
						Thread.Sleep(5000);
					}
					else
					{					
						throw new GetURLTimeoutException("No Response at " + url);
					}

				}
			}
			strread = new StreamReader(mystream,Encoding.GetEncoding("iso-8859-1"));

		}
	}
}
