' Stand-in for the fingerprint device SDK (zkemkeeper.CZKEM, a device that is not here).
' The punches of the device at an address come from the file <address>.txt in the folder that
' the setting EMPLOY_DEVICES names; no file, no connection. One line a punch, tab-separated:
' user id, time (yyyy-MM-dd HH:mm:ss), in/out code (0 in, 1 out).
Imports System.IO

Namespace Global.zkemkeeper
    Public Class CZKEM
        Private file As String
        Private punches As New List(Of String())
        Private pos As Integer

        ''' <summary>
        ''' The port is ignored: the address's file alone decides the connection, where the real SDK
        ''' reaches the device over the network at that port.
        ''' </summary>
        Public Function Connect_Net(ByVal IPAdd As String, ByVal Portl As Integer) As Boolean
            Dim folder = Environment.GetEnvironmentVariable("EMPLOY_DEVICES")
            file = If(String.IsNullOrEmpty(folder), "", Path.Combine(folder, IPAdd & ".txt"))
            Return file <> "" AndAlso IO.File.Exists(file)
        End Function

        Public Sub Disconnect()
            file = ""
        End Sub

        Private Function Lines() As List(Of String())
            Dim l As New List(Of String())
            If file <> "" AndAlso IO.File.Exists(file) Then
                For Each s In IO.File.ReadAllLines(file)
                    If s.Trim() <> "" Then l.Add(s.Split(ControlChars.Tab))
                Next
            End If
            Return l
        End Function

        Public Function GetDeviceStatus(ByVal dwMachineNumber As Integer, ByVal dwStatus As Integer, ByRef dwValue As Integer) As Boolean
            dwValue = If(dwStatus = 6, Lines().Count, 0)
            Return file <> ""
        End Function

        Public Function ReadGeneralLogData(ByVal dwMachineNumber As Integer) As Boolean
            punches = Lines()
            pos = 0
            Return punches.Count > 0
        End Function

        Private Function NextPunch(ByRef p As String(), ByRef time As Date) As Boolean
            If pos >= punches.Count Then Return False
            p = punches(pos)
            pos += 1
            time = Date.ParseExact(p(1).Trim(), "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            Return True
        End Function

        Public Function GetGeneralLogDataStr(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef TimeStr As String) As Boolean
            Dim p As String() = Nothing, t As Date
            If Not NextPunch(p, t) Then Return False
            dwEnrollNumber = CInt(p(0))
            ' The verify mode is fixed at 1 here, and the work code at 0 below; the real device
            ' returns the ones it recorded.
            dwVerifyMode = 1
            dwInOutMode = CInt(p(2))
            TimeStr = t.ToString()
            Return True
        End Function

        Public Function SSR_GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean
            Dim p As String() = Nothing, t As Date
            If Not NextPunch(p, t) Then Return False
            dwEnrollNumber = p(0).Trim()
            dwVerifyMode = 1
            dwInOutMode = CInt(p(2))
            dwYear = t.Year : dwMonth = t.Month : dwDay = t.Day
            dwHour = t.Hour : dwMinute = t.Minute : dwSecond = t.Second
            dwWorkCode = 0
            Return True
        End Function
    End Class
End Namespace
