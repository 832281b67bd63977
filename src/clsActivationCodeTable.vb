Imports System.Net

''' <summary>
''' Downloads one file through a single WebClient without blocking; callers poll IsBusy or IsReady
''' to learn when it has finished.
''' </summary>
Public Class clsActivationCodeTable

    Private m_wcInstance As New WebClient
    Private m_uUrl As Uri
    Private m_sLocalFile As String


    ''' <summary>
    ''' True means only that the download started. A malformed URL, or a second call while a
    ''' download is running, is caught and yields False.
    ''' </summary>
    Public Function Download(ByVal sDownloadUrl As String, ByVal sLocalFile As String) As Boolean

        m_sLocalFile = sLocalFile
        Try
            m_uUrl = New Uri(sDownloadUrl)
            m_wcInstance.DownloadFileAsync(m_uUrl, m_sLocalFile)
            Download = True
        Catch ex As Exception
            Download = False
        End Try

    End Function

    Public Function IsBusy() As Boolean
        Return m_wcInstance.IsBusy
    End Function
    Public Function IsReady() As Boolean

        Return Not (m_wcInstance.IsBusy)

    End Function
End Class
