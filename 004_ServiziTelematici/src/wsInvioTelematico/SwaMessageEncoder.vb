Option Strict On
Option Explicit On

Imports System.IO
Imports System.ServiceModel.Channels
Imports System.Text
Imports System.Xml

Namespace wsInvioTelematico

    ''' <summary>
    ''' SOAP with Attachments message encoder of the invioTelematicoSanita binding (app.config,
    ''' customBinding "SwA"). InvioTelematico puts the zip to upload in the outgoing message property
    ''' "swa_encoder_soap_attachment" (a Byte array); this encoder writes the request as a
    ''' multipart/related MIME body: the SOAP envelope as the root part, then the zip as a binary part.
    ''' A multipart reply is read from its root part; a plain text/xml reply is read as it is.
    ''' </summary>
    Public Class SwaMessageEncoder
        Inherits MessageEncoder

        ''' <summary>
        ''' Key a caller sets in the outgoing Message properties. WriteMessage casts its value to
        ''' Byte(), so a value of another type fails there. Without the key the body has the
        ''' envelope part only.
        ''' </summary>
        Public Const AttachmentProperty As String = "swa_encoder_soap_attachment"
        ''' <summary>
        ''' Used both in the ContentType header and in every delimiter WriteMessage writes, so the
        ''' two always agree.
        ''' </summary>
        Private Const Boundary As String = "MIMEBoundary_swa_encoder_soap_attachment"
        ''' <summary>
        ''' Includes the angle brackets. The same text goes into the start parameter and the root
        ''' part's Content-ID, which lets a receiver pick out the envelope.
        ''' </summary>
        Private Const RootContentId As String = "<rootpart>"
        Private Const AttachmentContentId As String = "<zipAttachment>"

        ''' <summary>
        ''' Inner encoder that turns a Message into envelope bytes and back. This class only adds or
        ''' strips the MIME framing.
        ''' </summary>
        Private ReadOnly envelopeEncoder As MessageEncoder

        Public Sub New(ByVal envelopeEncoder As MessageEncoder)
            Me.envelopeEncoder = envelopeEncoder
        End Sub

        ''' <summary>
        ''' Gives multipart/related; type="text/xml"; start="&lt;rootpart&gt;";
        ''' boundary="MIMEBoundary_swa_encoder_soap_attachment". It is the same even when no
        ''' attachment is written.
        ''' </summary>
        Public Overrides ReadOnly Property ContentType() As String
            Get
                Return "multipart/related; type=""text/xml""; start=""" & RootContentId & """; boundary=""" & Boundary & """"
            End Get
        End Property

        Public Overrides ReadOnly Property MediaType() As String
            Get
                Return "multipart/related"
            End Get
        End Property

        ''' <summary>
        ''' Taken from the inner encoder. That is SOAP 1.1 when the binding element below builds it.
        ''' </summary>
        Public Overrides ReadOnly Property MessageVersion() As MessageVersion
            Get
                Return envelopeEncoder.MessageVersion
            End Get
        End Property

        ''' <summary>
        ''' Accepts multipart replies plus anything the inner encoder accepts, such as a plain
        ''' text/xml reply.
        ''' </summary>
        Public Overrides Function IsContentTypeSupported(ByVal contentType As String) As Boolean
            Return IsMultipart(contentType) OrElse envelopeEncoder.IsContentTypeSupported(contentType)
        End Function

        ''' <summary>
        ''' Buffered read. The bytes are copied out before the pooled buffer goes back to the
        ''' manager, because the manager may hand that array out again. Then the streamed overload
        ''' does the parsing.
        ''' </summary>
        Public Overrides Function ReadMessage(ByVal buffer As ArraySegment(Of Byte), ByVal bufferManager As BufferManager, ByVal contentType As String) As Message
            Dim bytes(buffer.Count - 1) As Byte
            Array.Copy(buffer.Array, buffer.Offset, bytes, 0, buffer.Count)
            bufferManager.ReturnBuffer(buffer.Array)
            Return ReadMessage(New MemoryStream(bytes), Integer.MaxValue, contentType)
        End Function

        ''' <summary>
        ''' Non-multipart replies go straight to the inner encoder. A multipart body is read fully
        ''' into memory first, because the part search works on a byte array.
        ''' </summary>
        Public Overrides Function ReadMessage(ByVal stream As Stream, ByVal maxSizeOfHeaders As Integer, ByVal contentType As String) As Message
            If Not IsMultipart(contentType) Then
                Return envelopeEncoder.ReadMessage(stream, maxSizeOfHeaders, contentType)
            End If
            Dim body As New MemoryStream()
            stream.CopyTo(body)
            ' If the header has no start parameter, start is Nothing and FindRootPart falls back
            ' to the first part.
            Dim root As MimePart = FindRootPart(body.ToArray(), ContentTypeParameter(contentType, "boundary"), ContentTypeParameter(contentType, "start"))
            ' Nothing comes back when the header has no boundary or no complete part lies between
            ' two delimiters.
            If root Is Nothing Then
                Throw New System.ServiceModel.ProtocolException("The multipart reply holds no SOAP part.")
            End If
            ' Prefers the part's own Content-Type header. Without one it uses the inner encoder's
            ' content type.
            Return envelopeEncoder.ReadMessage(New MemoryStream(root.Body), maxSizeOfHeaders, If(root.ContentType, envelopeEncoder.ContentType))
        End Function

        ''' <summary>
        ''' Buffered write. The message is serialized to memory first to learn its length, then
        ''' checked against the quota, then copied into a pooled buffer.
        ''' </summary>
        Public Overrides Function WriteMessage(ByVal message As Message, ByVal maxMessageSize As Integer, ByVal bufferManager As BufferManager, ByVal messageOffset As Integer) As ArraySegment(Of Byte)
            Dim written As New MemoryStream()
            WriteMessage(message, written)
            Dim length As Integer = CInt(written.Length)
            If length > maxMessageSize Then
                Throw New System.ServiceModel.QuotaExceededException("The message is larger than the allowed size.")
            End If
            ' The first messageOffset bytes are left free for the transport. Example: length 1000
            ' and offset 16 take a buffer of at least 1016 bytes, with data at 16 to 1015. The
            ' buffer can be larger, and the segment marks the used range.
            Dim buffer As Byte() = bufferManager.TakeBuffer(length + messageOffset)
            ' GetBuffer returns the stream's internal array, which can be longer than Length. Only
            ' length bytes are copied.
            Array.Copy(written.GetBuffer(), 0, buffer, messageOffset, length)
            Return New ArraySegment(Of Byte)(buffer, messageOffset, length)
        End Function

        Public Overrides Sub WriteMessage(ByVal message As Message, ByVal stream As Stream)
            Dim attachment As Byte() = Nothing
            If message.Properties.ContainsKey(AttachmentProperty) Then
                attachment = CType(message.Properties(AttachmentProperty), Byte())
            End If

            ' The envelope is encoded into its own stream first so that its bytes can follow the
            ' root part headers.
            Dim envelope As New MemoryStream()
            envelopeEncoder.WriteMessage(message, envelope)

            ' Headers of the root part. The blank line ends them, and "binary" means raw bytes
            ' follow with no base64.
            WriteAscii(stream, "--" & Boundary & vbCrLf &
                       "Content-Type: " & envelopeEncoder.ContentType & vbCrLf &
                       "Content-Transfer-Encoding: binary" & vbCrLf &
                       "Content-ID: " & RootContentId & vbCrLf & vbCrLf)
            stream.Write(envelope.GetBuffer(), 0, CInt(envelope.Length))
            ' This CRLF belongs to the next delimiter. ParsePart strips it on reading.
            WriteAscii(stream, vbCrLf)
            ' The attachment part is written only when the property was set. Without it, the body
            ' is still multipart with the single root part.
            If attachment IsNot Nothing Then
                WriteAscii(stream, "--" & Boundary & vbCrLf &
                           "Content-Type: application/octet-stream" & vbCrLf &
                           "Content-Transfer-Encoding: binary" & vbCrLf &
                           "Content-ID: " & AttachmentContentId & vbCrLf & vbCrLf)
                stream.Write(attachment, 0, attachment.Length)
                WriteAscii(stream, vbCrLf)
            End If
            ' The closing delimiter ends with "--". FindRootPart stops on it.
            WriteAscii(stream, "--" & Boundary & "--" & vbCrLf)
        End Sub

        ''' <summary>
        ''' The header text is plain ASCII. Envelope and attachment bytes never pass through here.
        ''' </summary>
        Private Shared Sub WriteAscii(ByVal stream As Stream, ByVal text As String)
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        ''' <summary>
        ''' Case-insensitive, ignores leading spaces, and returns False for Nothing.
        ''' </summary>
        Private Shared Function IsMultipart(ByVal contentType As String) As Boolean
            Return contentType IsNot Nothing AndAlso contentType.TrimStart().StartsWith("multipart/related", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Value of a parameter (boundary, start) of a Content-Type header, without quotes.</summary>
        Private Shared Function ContentTypeParameter(ByVal contentType As String, ByVal name As String) As String
            ' Splits on ";" and then on the first "=". Example: for name "start", the header piece
            ' start="<rootpart>" yields <rootpart>. The callers run only after IsMultipart, so
            ' contentType is never Nothing here.
            For Each piece As String In contentType.Split(";"c)
                Dim pair As String() = piece.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso String.Equals(pair(0).Trim(), name, StringComparison.OrdinalIgnoreCase) Then
                    Return pair(1).Trim().Trim(""""c)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Header values are kept as raw text. Body holds the part's bytes without the trailing
        ''' CRLF.
        ''' </summary>
        Private Class MimePart
            Public ContentType As String
            Public ContentId As String
            Public Body As Byte()
        End Class

        ''' <summary>The part named by start, else the first part of the multipart body.</summary>
        Private Shared Function FindRootPart(ByVal body As Byte(), ByVal partBoundary As String, ByVal start As String) As MimePart
            ' With no boundary the parts cannot be found, so ReadMessage reports a missing SOAP
            ' part.
            If String.IsNullOrEmpty(partBoundary) Then Return Nothing
            Dim delimiter As Byte() = Encoding.ASCII.GetBytes("--" & partBoundary)
            Dim first As MimePart = Nothing
            ' Any preamble before the first delimiter is skipped.
            Dim position As Integer = IndexOf(body, delimiter, 0)
            Do While position >= 0
                Dim partStart As Integer = position + delimiter.Length
                ' "--" right after the boundary text marks the closing delimiter. Nothing after it
                ' is parsed.
                If partStart + 1 < body.Length AndAlso body(partStart) = AscW("-"c) AndAlso body(partStart + 1) = AscW("-"c) Then Exit Do
                Dim nextDelimiter As Integer = IndexOf(body, delimiter, partStart)
                ' A part with no following delimiter is incomplete and is dropped.
                If nextDelimiter < 0 Then Exit Do
                Dim part As MimePart = ParsePart(body, partStart, nextDelimiter)
                If first Is Nothing Then first = part
                ' Ordinal, case-sensitive comparison that includes the angle brackets. For
                ' example, start "<rootpart>" matches the header "Content-ID: <rootpart>".
                If start IsNot Nothing AndAlso part.ContentId = start Then Return part
                position = nextDelimiter
            Loop
            ' The first part is used when start is missing or matches nothing. The result is
            ' Nothing if no complete part was found.
            Return first
        End Function

        ''' <summary>
        ''' partStart is the byte just after the boundary text, so the region opens with the CRLF
        ''' that ends the delimiter line. Removing empty entries when splitting the header lines
        ''' drops that CRLF.
        ''' </summary>
        Private Shared Function ParsePart(ByVal body As Byte(), ByVal partStart As Integer, ByVal partEnd As Integer) As MimePart
            Dim part As New MimePart()
            Dim headersEnd As Integer = IndexOf(body, Encoding.ASCII.GetBytes(vbCrLf & vbCrLf), partStart)
            ' With no blank line before partEnd, the region is treated as having no headers.
            If headersEnd < 0 OrElse headersEnd > partEnd Then headersEnd = partStart
            For Each line As String In Encoding.ASCII.GetString(body, partStart, headersEnd - partStart).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim colon As Integer = line.IndexOf(":"c)
                ' Lines with no colon, or with a colon in the first position, are ignored.
                If colon <= 0 Then Continue For
                Dim name As String = line.Substring(0, colon).Trim()
                Dim value As String = line.Substring(colon + 1).Trim()
                ' If a header appears twice, the later value wins.
                If String.Equals(name, "Content-Type", StringComparison.OrdinalIgnoreCase) Then part.ContentType = value
                If String.Equals(name, "Content-ID", StringComparison.OrdinalIgnoreCase) Then part.ContentId = value
            Next
            ' The +4 skips the CRLF CRLF that ends the headers.
            Dim dataStart As Integer = If(headersEnd = partStart, partStart, headersEnd + 4)
            Dim dataEnd As Integer = partEnd
            ' the CRLF before the next delimiter belongs to the delimiter
            If dataEnd - 2 >= dataStart AndAlso body(dataEnd - 2) = 13 AndAlso body(dataEnd - 1) = 10 Then dataEnd -= 2
            ' An empty body gives ReDim with an upper bound of -1, which is a zero-length array.
            ReDim part.Body(dataEnd - dataStart - 1)
            Array.Copy(body, dataStart, part.Body, 0, dataEnd - dataStart)
            Return part
        End Function

        ''' <summary>
        ''' Linear byte search that returns the first match at or after from, or -1. When from is
        ''' past data.Length minus the pattern length, the loop does not run and the result is -1.
        ''' </summary>
        Private Shared Function IndexOf(ByVal data As Byte(), ByVal pattern As Byte(), ByVal from As Integer) As Integer
            For i As Integer = from To data.Length - pattern.Length
                Dim found As Boolean = True
                For j As Integer = 0 To pattern.Length - 1
                    If data(i + j) <> pattern(j) Then
                        found = False
                        Exit For
                    End If
                Next
                If found Then Return i
            Next
            Return -1
        End Function
    End Class

    ''' <summary>Gives WCF the SwA encoder, wrapped around a SOAP 1.1 text encoder.</summary>
    Public Class SwaMessageEncoderFactory
        Inherits MessageEncoderFactory

        ''' <summary>
        ''' One encoder for the factory's lifetime, returned on every Encoder call.
        ''' SwaMessageEncoder itself keeps no per-message fields.
        ''' </summary>
        Private ReadOnly swaEncoder As SwaMessageEncoder

        Public Sub New(ByVal envelopeFactory As MessageEncoderFactory)
            swaEncoder = New SwaMessageEncoder(envelopeFactory.Encoder)
        End Sub

        Public Overrides ReadOnly Property Encoder() As MessageEncoder
            Get
                Return swaEncoder
            End Get
        End Property

        Public Overrides ReadOnly Property MessageVersion() As MessageVersion
            Get
                Return swaEncoder.MessageVersion
            End Get
        End Property
    End Class

    ''' <summary>Binding element of the SwA encoder (SOAP 1.1, UTF-8 envelope).</summary>
    Public Class SwaMessageEncodingBindingElement
        Inherits MessageEncodingBindingElement

        ''' <summary>
        ''' Holds every setting: message version, UTF-8 encoding and reader quotas. This element
        ''' adds only the multipart framing.
        ''' </summary>
        Private ReadOnly envelopeElement As TextMessageEncodingBindingElement

        Public Sub New()
            envelopeElement = New TextMessageEncodingBindingElement(MessageVersion.Soap11, Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' Used by Clone. The inner element is cloned too, so changing one copy's version or quotas
        ''' leaves the other unchanged.
        ''' </summary>
        Private Sub New(ByVal other As SwaMessageEncodingBindingElement)
            envelopeElement = CType(other.envelopeElement.Clone(), TextMessageEncodingBindingElement)
        End Sub

        Public Overrides Property MessageVersion() As MessageVersion
            Get
                Return envelopeElement.MessageVersion
            End Get
            Set(ByVal value As MessageVersion)
                envelopeElement.MessageVersion = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the inner element's quotas object itself. Changing its members affects factories
        ''' created afterwards.
        ''' </summary>
        Public ReadOnly Property ReaderQuotas() As XmlDictionaryReaderQuotas
            Get
                Return envelopeElement.ReaderQuotas
            End Get
        End Property

        ''' <summary>
        ''' Builds a new factory from the inner element's current settings on each call.
        ''' </summary>
        Public Overrides Function CreateMessageEncoderFactory() As MessageEncoderFactory
            Return New SwaMessageEncoderFactory(envelopeElement.CreateMessageEncoderFactory())
        End Function

        Public Overrides Function Clone() As BindingElement
            Return New SwaMessageEncodingBindingElement(Me)
        End Function

        ''' <summary>
        ''' Adds itself to the binding parameters so the transport below can find the encoding
        ''' element and use its factory. It then builds the transport's channel factory.
        ''' </summary>
        Public Overrides Function BuildChannelFactory(Of TChannel)(ByVal context As BindingContext) As IChannelFactory(Of TChannel)
            context.BindingParameters.Add(Me)
            Return context.BuildInnerChannelFactory(Of TChannel)()
        End Function

        Public Overrides Function CanBuildChannelFactory(Of TChannel)(ByVal context As BindingContext) As Boolean
            Return context.CanBuildInnerChannelFactory(Of TChannel)()
        End Function

        ''' <summary>
        ''' Reader-quota requests are answered from the inner element. Every other property request
        ''' goes to the base class.
        ''' </summary>
        Public Overrides Function GetProperty(Of T As Class)(ByVal context As BindingContext) As T
            If GetType(T) Is GetType(XmlDictionaryReaderQuotas) Then
                Return CType(CObj(envelopeElement.ReaderQuotas), T)
            End If
            Return MyBase.GetProperty(Of T)(context)
        End Function
    End Class

    ''' <summary>The &lt;swaMessageEncoding /&gt; element of app.config's customBinding.</summary>
    Public Class SwaMessageEncodingElement
        Inherits System.ServiceModel.Configuration.BindingElementExtensionElement

        Public Overrides ReadOnly Property BindingElementType() As Type
            Get
                Return GetType(SwaMessageEncodingBindingElement)
            End Get
        End Property

        ''' <summary>
        ''' This configuration element declares no attributes, so a configured binding always gets
        ''' the default SOAP 1.1 UTF-8 settings.
        ''' </summary>
        Protected Overrides Function CreateBindingElement() As BindingElement
            Return New SwaMessageEncodingBindingElement()
        End Function
    End Class

End Namespace
