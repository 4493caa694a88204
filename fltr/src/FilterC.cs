/*
 * Manages packet-filter interfaces through iphlpapi, keeping one Interface per IP address in the
 * interfaces table. AddGlobalFilter creates and binds that Interface on first use and reuses it
 * afterwards. RemoveGlobalFilter acts only on addresses already in the table. Dispose runs
 * CloseController once, which unbinds and deletes each stored handle.
 */
namespace fltr {
	using System;
	using System.Net;
	using System.Security;
	using System.Collections;
	
	/// <summary>
	/// Summary description for FilterC.
	/// </summary>
	public class FilterC
	{
		protected bool disposed;
		public const int GF_FRAGMENTS = 2;
		public const int GF_STRONGHOST = 8;
		public const int GF_FRAGCACHE = 9;
		/// <summary>
		/// Keyed by IPAddress, whose value equality lets a different IPAddress instance with the
		/// same address find an existing entry.
		/// </summary>
		public Hashtable interfaces;

		public FilterC()
		{
			interfaces = new Hashtable();
			disposed = false;	
		}

		/// <summary>
		/// This function add Global settings for NIC. 
		/// </summary>
		public unsafe int AddGlobalFilter(IPAddress ip, int globalFilter)
		{
			Interface inter=null;
			uint retv;
	
			if(interfaces.Contains(ip))
				inter = (Interface)interfaces[ip];
			else 
			{
				inter = new Interface();
				// If the native result is nonzero, the Interface is not stored, so a later call
				// for the same address tries creation again.
				if(inter.Create(ip) != 0)
				{
					return -1;
				}
				interfaces.Add(ip, inter);
			}

			// Dereferencing hInterface passes the handle that PfCreateInterface wrote into the
			// unmanaged slot; any nonzero result becomes -1.
			retv = Module.PfAddGlobalFilterToInterface(*inter.hInterface, globalFilter);
			if(retv != 0)
			{
				return -1;	
			}
			return 0;

		} //eof AddGlobalFilter

		/// <summary>
		/// This function remove Global settings to NIC.
		/// </summary>
		public unsafe int RemoveGlobalFilter(IPAddress ip, int globalFilter)
		{
			Interface inter;
			uint retv;

			if(interfaces.Contains(ip))
				inter = (Interface)interfaces[ip];
			else return -1;

			retv = Module.PfRemoveGlobalFilterFromInterface(*inter.hInterface, globalFilter);
			if(retv != 0)
			{
				return -1;	
			}
			return 0;
		}

		public unsafe void CloseController()
		{
			Interface thisInterface;
			IDictionaryEnumerator iEnum = null;
			thisInterface = null;
			
			iEnum = interfaces.GetEnumerator();

			while(iEnum.MoveNext())
			{
				thisInterface = (Interface)iEnum.Value;
				Module.PfUnBindInterface(*thisInterface.hInterface);
				Module.PfDeleteInterface(*thisInterface.hInterface);
			}
		}//eof CloseController

		/// <summary>
		/// dispose class.
		/// </summary>
		public void Dispose()
		{
			// The flag makes a second Dispose do nothing, so the handles are not unbound and
			// deleted twice.
			if(!this.disposed)
			{
					disposed = true;
					CloseController();
					GC.SuppressFinalize(this);
			}
		}

	} //eof FilterC
} //eof fltr
