Option Explicit On
Imports System.Management
Public Class GetComputerInfo
    Public Shared Function GetDeviceID(DevID As String)
        ' With On Error Resume Next, a failing WMI query or property read skips that statement and
        ' moves on, so the hash may be built from only part of the identifiers.
        On Error Resume Next
        Dim USID2
        Dim disk As String = "."
        Dim det As String = ""
        Dim drvc As String = ""
        Dim mc As New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystemProduct")
        For Each objMO As ManagementObject In mc.Get()
            ' If WMI returns several product rows, the UUID from the last one is kept.
            USID2 = objMO("UUID").ToString()
        Next
        Dim query As ManagementObjectSearcher = New ManagementObjectSearcher("select * from Win32_DiskDrive")
        For Each dtl As ManagementBaseObject In query.Get()
            drvc = dtl("SerialNumber")
            ' Takes the first disk that reports a non-empty serial; VB treats Nothing as equal to
            ' "", so null serials are passed over as well.
            If drvc <> "" Then Exit For
        Next

        ' The UUID and serial are joined with no separator.
        Dim strComboID As String = USID2 & drvc

        Dim CSPbj As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim byteArr() As Byte = System.Text.Encoding.ASCII.GetBytes(strComboID)
        'scramble the binary
        byteArr = CSPbj.ComputeHash(byteArr)
        Dim HashLoginUser As String = ""
        'convert each binary value to hex
        For Each b As Byte In byteArr
            HashLoginUser += b.ToString("x2")
        Next

        ' SHA-1 yields 20 bytes, so the result is always 40 uppercase hex characters.
        Return UCase(HashLoginUser)


    End Function
End Class
