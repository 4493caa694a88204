''' <summary>
''' The program's wrapper of iphlpapi.dll: the TCP and UDP statistics in their native layout.
''' </summary>
Public NotInheritable Class IPHlpAPI32Wrapper

    ''' <summary>
    ''' Sequential layout keeps the fields in declared order, so the native call fills them by
    ''' position. All fifteen fields are 32-bit Integers, and reordering, removing or retyping one
    ''' shifts every value after it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure MIB_TCPSTATS
        Public dwRtoAlgorithm As Integer
        Public dwRtoMin As Integer
        Public dwRtoMax As Integer
        Public dwMaxConn As Integer
        Public dwActiveOpens As Integer
        Public dwPassiveOpens As Integer
        Public dwAttemptFails As Integer
        Public dwEstabResets As Integer
        Public dwCurrEstab As Integer
        Public dwInSegs As Integer
        Public dwOutSegs As Integer
        Public dwRetransSegs As Integer
        Public dwInErrs As Integer
        Public dwOutRsts As Integer
        Public dwNumConns As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure MIB_UDPSTATS
        Public dwInDatagrams As Integer
        Public dwNoPorts As Integer
        Public dwInErrors As Integer
        Public dwOutDatagrams As Integer
        Public dwNumAddrs As Integer
    End Structure

    ''' <summary>
    ''' ByRef passes the structure's address for the native function to fill in place. The Integer
    ''' result is the native return code, which the shown callers ignore.
    ''' </summary>
    Public Declare Function GetTcpStatistics Lib "iphlpapi.dll" (ByRef pStats As MIB_TCPSTATS) As Integer
    Public Declare Function GetUdpStatistics Lib "iphlpapi.dll" (ByRef pStats As MIB_UDPSTATS) As Integer
End Class
