using System;
using System.Net;
using fltr;

// Sets the fragments filter on the loopback address, removes it and closes the controller.
class Program
{
	static void Main()
	{
		FilterC filter = new FilterC();
		IPAddress loopback = IPAddress.Parse("127.0.0.1");
		Console.WriteLine("AddGlobalFilter: " + filter.AddGlobalFilter(loopback, FilterC.GF_FRAGMENTS));
		Console.WriteLine("RemoveGlobalFilter: " + filter.RemoveGlobalFilter(loopback, FilterC.GF_FRAGMENTS));
		filter.Dispose();
		Console.WriteLine("Disposed");
	}
}
