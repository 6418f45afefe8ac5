' A SOAP client subclass records the response's Content-Length, and a SOAP extension copies the
' incoming response into memory in chunks while updating the upgrade form's status label and
' progress delegate. The extension's Initialize clears a flag that is set at the AfterSerialize
' stage, so ChainStream passes the request stream through and swaps in a memory stream only for
' the response. At BeforeDeserialize the extension fills that memory stream and then rewinds it so
' deserialization reads from the start.
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.IO

Friend Class ProgressClient
    Inherits it.dordalix.gestionale.WebServiceAggiornamento
    Public Progress As ProgressBar
    Public TransferSize As Integer
    Public ProgressDelegate As AggiornamentoDordalix.frmUpgrade.UpdateDelegate
    Private m_response As WebResponse

    Protected Overrides Function GetWebResponse(ByVal request As WebRequest) As WebResponse
        m_response = MyBase.GetWebResponse(request)
        ' ContentLength is -1 when the server sends no length, which leaves TransferSize at -1;
        ' the m_TotalSize check in ProcessMessage then skips the percentage updates.
        TransferSize = CInt(m_response.ContentLength)
        Return m_response
    End Function

    Protected Function GetSize() As Long
        Return m_response.ContentLength
    End Function
End Class

Public Class ProgressExtension
    Inherits SoapExtension

    Private m_oldStream As Stream
    Private m_newStream As Stream
    Private m_Progress As ProgressBar
    Private m_bufferIn() As Byte
    Private m_TotalCount As Long
    Private m_TotalSize As Long
    Private m_readSize As Integer
    Private m_progressDelegate As AggiornamentoDordalix.frmUpgrade.UpdateDelegate

    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
        Select Case message.Stage
            Case SoapMessageStage.AfterSerialize
                m_isAfterSerialization = True
                Exit Select
            Case SoapMessageStage.BeforeDeserialize
                Dim m As SoapClientMessage = CType(message, SoapClientMessage)
                If TypeOf m.Client Is ProgressClient Then
                    Dim c As ProgressClient = CType(m.Client, ProgressClient)
                    ' Matches the 8192-byte buffer allocated in ChainStream, so a read never
                    ' overruns it.
                    m_readSize = 8192
                    m_TotalCount = 0
                    m_TotalSize = c.TransferSize
                    m_progressDelegate = c.ProgressDelegate
                    Application.DoEvents()
                End If
                ' Reading stops when Read returns 0; the memory stream is then rewound so the
                ' deserializer sees the whole response.
                While True
                    Dim len As Integer
                    Try
                        len = m_oldStream.Read(m_bufferIn, 0, m_readSize)
                        If len = 0 Then
                            m_newStream.Seek(0, SeekOrigin.Begin)
                            Exit While
                        End If

                        m_TotalCount = m_TotalCount + len
                        m_newStream.Write(m_bufferIn, 0, len)
                        If m_TotalSize > 0 Then
                            ' Truncated percentage, e.g. 4096 of 16384 bytes gives 25.
                            frmUpgrade.lblStat.Text = "Download dati: " & Int(CDbl(m_TotalCount) / CDbl(m_TotalSize) * 100.0) & "%"
                            frmUpgrade.myUpdateDelegate(CInt((CDbl(m_TotalCount) / CDbl(m_TotalSize)) * 100))
                        End If
                        ' Lets the form repaint and process input between chunks, since this loop
                        ' runs on the caller's thread.
                        Application.DoEvents()
                    Catch
                        ' Rewinds even on failure before rethrowing the original exception.
                        m_newStream.Seek(0, SeekOrigin.Begin)
                        Throw
                    End Try
                End While
                Exit Select
        End Select
    End Sub

    Public Overrides Function ChainStream(ByVal stream As Stream) As System.IO.Stream
        If m_isAfterSerialization Then
            m_oldStream = stream
            m_newStream = New MemoryStream()
            ' Upper bound 8191 gives 8192 bytes.
            m_bufferIn = New Byte(8191) {}
            Return m_newStream
        Else
            Return stream
        End If
    End Function

    Public Overrides Function GetInitializer(ByVal serviceType As System.Type) As Object
        Return Nothing
    End Function

    Public Overrides Function GetInitializer(ByVal methodInfo As System.Web.Services.Protocols.LogicalMethodInfo, ByVal attribute As System.Web.Services.Protocols.SoapExtensionAttribute) As Object
        Return Nothing
    End Function

    Public Overrides Sub Initialize(ByVal initializer As Object)
        m_isAfterSerialization = False
    End Sub
    ''' <summary>
    ''' Set at AfterSerialize and read by ChainStream to tell the response chaining apart from the
    ''' request chaining.
    ''' </summary>
    Private m_isAfterSerialization As Boolean
End Class
