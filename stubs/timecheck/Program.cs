// Stand-in for the time server that the trial check asks (http://timecheck.example/), reached through
// http_proxy=http://127.0.0.1:PORT. Answers every request with 200 and the current UTC time in a Date header.
// Usage: mono timecheck.exe [port]   (default 8765)
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;

static class Program
{
	static void Main(string[] args)
	{
		var listener = new TcpListener(IPAddress.Loopback, args.Length > 0 ? int.Parse(args[0]) : 8765);
		listener.Start();
		Console.WriteLine("listening");
		while (true)
		{
			using (TcpClient client = listener.AcceptTcpClient())
			using (NetworkStream stream = client.GetStream())
			{
				try
				{
					stream.ReadTimeout = 5000;
					var reader = new StreamReader(stream, Encoding.ASCII);
					while (!string.IsNullOrEmpty(reader.ReadLine())) { }
					byte[] answer = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK\r\nDate: " + DateTime.UtcNow.ToString("r")
						+ "\r\nContent-Length: 0\r\nConnection: close\r\n\r\n");
					stream.Write(answer, 0, answer.Length);
				}
				catch (IOException) { }
			}
		}
	}
}
