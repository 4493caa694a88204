/*
 * Tests drive FilterC against the native filter calls on loopback: repeated adds share one
 * interface per address, a missing address fails without an entry, removal works only after an
 * add, and Dispose deletes handles once.
 */
using System.Net;
using fltr;
using Xunit;

public class FilterCTests
{
	static readonly IPAddress Loopback = IPAddress.Parse("127.0.0.1");

	[Fact]
	public void AddGlobalFilterKeepsOneInterfacePerLocalAddress()
	{
		FilterC filter = new FilterC();
		Assert.Equal(0, filter.AddGlobalFilter(Loopback, FilterC.GF_FRAGMENTS));
		Assert.Equal(0, filter.AddGlobalFilter(IPAddress.Parse("127.0.0.1"), FilterC.GF_STRONGHOST));
		// IPAddress compares by value, so the separately parsed second address finds the first
		// entry.
		Assert.Single(filter.interfaces);
		filter.Dispose();
	}

	[Fact]
	public void AddGlobalFilterRefusesAnAddressThisMachineDoesNotHave()
	{
		FilterC filter = new FilterC();
		Assert.Equal(-1, filter.AddGlobalFilter(IPAddress.Parse("192.0.2.1"), FilterC.GF_FRAGMENTS));
		Assert.Empty(filter.interfaces);
		filter.Dispose();
	}

	[Fact]
	public void RemoveGlobalFilterUndoesAnAddAndRefusesAnUnknownAddress()
	{
		FilterC filter = new FilterC();
		Assert.Equal(-1, filter.RemoveGlobalFilter(Loopback, FilterC.GF_FRAGMENTS));
		Assert.Empty(filter.interfaces);
		filter.AddGlobalFilter(Loopback, FilterC.GF_FRAGMENTS);
		Assert.Equal(0, filter.RemoveGlobalFilter(Loopback, FilterC.GF_FRAGMENTS));
		// The interface stays in the table, so this reaches the native remove, which fails for a
		// setting already removed.
		Assert.Equal(-1, filter.RemoveGlobalFilter(Loopback, FilterC.GF_FRAGMENTS));
		filter.Dispose();
	}

	[Fact]
	public unsafe void DisposeDeletesEveryInterfaceOnce()
	{
		FilterC first = new FilterC();
		first.AddGlobalFilter(Loopback, FilterC.GF_FRAGMENTS);
		Interface inter = (Interface)first.interfaces[Loopback];
		first.Dispose();
		Assert.NotEqual(0u, Module.PfUnBindInterface(*inter.hInterface));
		// Dispose leaves the deleted interface in the table, so this add reuses its dead handle
		// and the native call fails.
		Assert.Equal(-1, first.AddGlobalFilter(Loopback, FilterC.GF_FRAGMENTS));

		// A second Dispose must not delete again what a new controller now holds.
		FilterC second = new FilterC();
		second.AddGlobalFilter(Loopback, FilterC.GF_FRAGMENTS);
		// The disposed flag makes this call do nothing, so the second controller's handle stays
		// usable.
		first.Dispose();
		Assert.Equal(0, second.RemoveGlobalFilter(Loopback, FilterC.GF_FRAGMENTS));
		second.Dispose();
	}
}
