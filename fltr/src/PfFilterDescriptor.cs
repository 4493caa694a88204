using System.Runtime.InteropServices;

/// <summary>
/// The native PF_FILTER_DESCRIPTOR: one filter rule, its addresses and masks given as pointers to
/// address bytes.
/// </summary>
[StructLayout(LayoutKind.Sequential)]
public unsafe struct _PF_FILTER_DESCRIPTOR
{
	public uint dwFilterFlags;
	public uint dwRule;
	public int pfatType;
	public byte *SrcAddr;
	public byte *SrcMask;
	public byte *DstAddr;
	public byte *DstMask;
	public uint dwProtocol;
	public uint fLateBound;
	public ushort wSrcPort;
	public ushort wDstPort;
	public ushort wSrcPortHighRange;
	public ushort wDstPortHighRange;
}
