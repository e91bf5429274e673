' Stand-ins for the maker's licence libraries (TSTN, tmksec) and its helper tmkfun.
' The licence check always refuses: chk2 answers with xok False and chk_act with False.
Namespace Global.TSTN
    Public Structure xret
        Public xok, xtyp As Boolean
        Public pct, xadmin, xval, xva11 As Integer
        Public ag_1, ag_2, ag_3, ag_4, ag_5 As Double
        Public mac, tst_prt, End_L, rtp, End_M, End_G, xvar_4, sa, ver, xperm, passw, all_ As String
        Public svr_mac, hdsw, cpuw, data_c, xval2, comp_c, coname As String
    End Structure

    Public Class sec1
        Public Function chk2(ByVal drive As Integer, ByVal prg As Integer, ByVal server As String, ByVal typ As Integer) As xret
            Return New xret With {.xok = False}
        End Function
    End Class
End Namespace

Namespace Global.tmksec
    Public Class Class1
        Public Function chk_act(ByVal path As String) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace Global.tmkfun
    Public Class Class1
        ''' <summary>The IPv4 address of a host name, or "Not Found".</summary>
        Public Function get_ip(ByVal host As String) As String
            Try
                For Each a In Net.Dns.GetHostAddresses(host.Split("\"c)(0))
                    If a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then Return a.ToString()
                Next
            Catch ex As Net.Sockets.SocketException
            End Try
            Return "Not Found"
        End Function
    End Class
End Namespace
