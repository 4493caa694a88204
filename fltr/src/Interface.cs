using System;
using System.Runtime.InteropServices;
using System.Security;

/// <summary>
/// The attribute skips the runtime security stack walk on every call into the native filter
/// functions declared below.
/// </summary>
[SuppressUnmanagedCodeSecurityAttribute]
class Module
{
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfDeleteInterface(void *pInterface);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfBindInterfaceToIPAddress(void *pInterface, int addressType, byte *address);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfCreateInterface(uint name, int inAction, int outAction, int useLog, int mustBeUnique, void ** ppInterface);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfAddFiltersToInterface(void *pInterface, uint inFilterCount, _PF_FILTER_DESCRIPTOR *inFilters, uint outFilterCount, _PF_FILTER_DESCRIPTOR *outFilters, void ** filterHandles);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfAddGlobalFilterToInterface(void *pInterface, int globalFilter);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfRemoveFiltersFromInterface(void *pInterface, uint inFilterCount, _PF_FILTER_DESCRIPTOR *inFilters, uint outFilterCount, _PF_FILTER_DESCRIPTOR *outFilters);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfRemoveGlobalFilterFromInterface(void *pInterface, int globalFilter);
	[DllImport("iphlpapi.dll", SetLastError=true)]
	public static extern unsafe uint PfUnBindInterface(void *pInterface);
}// end of class Module

namespace fltr {
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Summary description for Interface.
	/// </summary>
	class Interface 
	{
		/// <summary>
		/// interface handler.
		/// </summary>
		public unsafe void **hInterface;

		/// <summary>
		/// A new Interface holds no handle; Create must succeed before any filter call dereferences
		/// hInterface.
		/// </summary>
		public unsafe Interface()
		{
			hInterface = null;
		}

		/// <summary>
		/// Allocates the handle slot on the unmanaged heap, creates the filter interface into it and
		/// binds it to the IPv4 address; returns the native result, 0 for success.
		/// </summary>
		public unsafe uint Create(System.Net.IPAddress ip)
		{
			hInterface = (void **) Marshal.AllocHGlobal(sizeof(void *)).ToPointer();
			uint retv = Module.PfCreateInterface(0, PF_ACTION_FORWARD, PF_ACTION_FORWARD, 0, 0, hInterface);
			if(retv != 0)
				return retv;
			byte[] address = ip.GetAddressBytes();
			fixed(byte *pAddress = address)
			{
				return Module.PfBindInterfaceToIPAddress(*hInterface, PF_IPV4, pAddress);
			}
		}

		private const int PF_ACTION_FORWARD = 0;
		private const int PF_IPV4 = 0;

		/// <summary>
		/// Frees the handle slot when the instance is collected; the filter interface itself is
		/// deleted by FilterC.CloseController.
		/// </summary>
		unsafe ~Interface()
		{	
			// The handle slot is only freed when one was allocated, so an instance that never got
			// a handle is left alone.
			if(hInterface != null)
			{
				// hInterface points to memory from the unmanaged heap that stores the filter
				// handle, so the slot itself is released with FreeHGlobal.
				Marshal.FreeHGlobal(new IntPtr(hInterface));
			}
		}
	} //end of Interface class
} // end of fltr namespace
