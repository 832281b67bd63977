''' <summary>
''' Provides network helpers: a ping check, a file download to disk, and reading adapter MAC
''' addresses through WMI, where GetMacAdresses fills a fixed array that macAdressGetFirstReal scans
''' for the first non-zero address.
''' </summary>
Module FGHelpers

''' <summary>
''' Upper limit on recorded adapters; arrays sized with it hold eleven slots because VB array bounds
''' are inclusive, so the last slot always stays unfilled.
''' </summary>
Private Const MAXADAPTER As Integer = 10

    Function IsConnected(ByVal sURL As String, Optional ByVal iTimeout As Integer = 1000) As Boolean
        Try
            ' Any exception from the ping, such as an unresolvable host, yields False rather than
            ' propagating.
            Return My.Computer.Network.Ping(sURL, iTimeout)
        Catch ex As Exception
            Return False
        End Try
    End Function


    Public Function macAdressGetFirstReal() As String
        Dim i As Integer
        Dim sMac(MAXADAPTER) As String
        Dim sReal As String
        Dim ret As String

        sReal = ""

        sMac = GetMacAdresses()
        ' Stops at the first unfilled slot; if only all-zero addresses come first, the result
        ' stays empty.
        Do While sMac(i) <> "" And sReal = ""
            If sMac(i) <> "00:00:00:00:00:00" Then
                sReal = sMac(i)
            End If
            i = i + 1
        Loop
        ret = sReal
        Return ret
    End Function

    Function DownloadFileTo(ByVal sDownloadUrl As String, ByVal sLocalFile As String) As Boolean
        Dim objWebClient As New System.Net.WebClient

        Dim saveFileString As String = sLocalFile

        Try
            Dim address As New Uri(sDownloadUrl)
            ' The asynchronous call means True comes back once the download starts, before the
            ' file is written.
            objWebClient.DownloadFileAsync(address, saveFileString)
            Return (True)
        Catch Ex As System.Exception
            Return (False)
        End Try
    End Function


  
    ''' <summary>
    ''' Liefert eine Mac-Addresse zurück
    ''' </summary>
    ''' <returns>Array mit allen gefundenen aktiven Mac-Adressen</returns>
    Function GetMacAdresses()
        Dim instanceCount As Integer
        Dim mc As Management.ManagementClass
        Dim moc As Management.ManagementObjectCollection
        Dim mo As Management.ManagementObject

        Dim macArray(MAXADAPTER) As String

        mc = New Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        ' new: The GetInstances method from the ManagementClass object, rather than the Instances property, to work with the collection returned from a management object.
        moc = mc.GetInstances
        For Each mo In moc
            ' Once ten IP-enabled adapters are recorded, any further ones are skipped.
            If mo("IPEnabled") = True And instanceCount < MAXADAPTER Then
                macArray(instanceCount) = mo("MacAddress").ToString()
                instanceCount = instanceCount + 1
            End If
            mo.Dispose()
        Next
        Return macArray
    End Function

    
End Module
