/*
 * Holds one filter rule in public fields: its direction, the source and destination addresses with
 * their masks, the ports and the protocol.
 */
namespace fltr {
	using System.Net;

	/// <summary>
	/// Summary description for IpFilter.
	/// </summary>
	public class IpFilter
	{
		public IpFilter()
		{
		}

		public const int IN_DIRECTION = 0;
		public const int OUT_DIRECTION = 1;
		public const int ANY_TCPUDP_PORTS = 0;
		public const int ANY_ICMP_TYPES = 255;
		public const int ANY_ICMP_CODES = 255;
		public const int ANY_PROTOCOL = 0;
		/// <summary>
		/// The TCP, UDP and ICMP values are the standard IP protocol numbers, while ANY_PROTOCOL is
		/// 0.
		/// </summary>
		public const int TCP_PROTOCOL = 6;
		public const int UDP_PROTOCOL = 17;
		public const int ICMP_PROTOCOL = 1;

		public int direction = 0;
		public IPAddress ipSource;
		public IPAddress ipDestination;
		public IPAddress maskSource;
		public IPAddress maskDestination;
		/// <summary>
		/// MinPort is 0, the same value as ANY_TCPUDP_PORTS.
		/// </summary>
		public int sourcePort = System.Net.IPEndPoint.MinPort;
		public int destinationPort = System.Net.IPEndPoint.MinPort;
		public int protocol = 0;
	}
}
