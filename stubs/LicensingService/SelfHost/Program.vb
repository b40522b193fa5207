' Part of the stand-ins for the program's two web services (the licensing service and the
' reporting service), which cannot be had here. This host serves one folder of .asmx files with
' Mono's own ASP.NET web-service stack: an HttpListener on 127.0.0.1 inside an ASP.NET application
' domain, each request handed to HttpRuntime.ProcessRequest. (Mono's xsp4 fails to start on Mono 6.8.)
'
' Usage: mono ROOT/bin/StandInHost.exe PORT ROOT DATA
'   ROOT: the folder holding the .asmx files, with the service DLL and this exe in ROOT/bin
'   DATA: the data folder; the services read it with AppDomain.CurrentDomain.GetData("StandIn.DataFolder")
Imports System.Threading

Module Program

    Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: mono ROOT/bin/StandInHost.exe PORT ROOT DATA")
            Return 2
        End If
        Dim port As Integer = CInt(args(0))
        Dim root As String = Path.GetFullPath(args(1))
        Dim data As String = Path.GetFullPath(args(2))
        If Not File.Exists(Path.Combine(root, "bin", "StandInHost.exe")) Then
            Console.Error.WriteLine("StandInHost.exe must be in " & Path.Combine(root, "bin"))
            Return 2
        End If
        Directory.CreateDirectory(data)
        ' The ASP.NET domain can be unloaded (for example when its bin folder changes); a new one
        ' is then made and serves on.
        Do
            Try
                Dim host = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", root), Host)
                host.Serve(port, data)
                Return 0
            Catch ex As AppDomainUnloadedException
                Console.WriteLine("application domain unloaded; starting again")
            End Try
        Loop
    End Function

End Module

''' <summary>Lives in the ASP.NET application domain and runs the listener there.</summary>
Public Class Host
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Returning Nothing gives this object an unlimited remoting lease. Without it, the default
    ''' lease of MarshalByRefObject could run out and disconnect the proxy that Main made in the
    ''' other domain.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Public Sub Serve(port As Integer, data As String)
        AppDomain.CurrentDomain.SetData("StandIn.DataFolder", data)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("serving " & HttpRuntime.AppDomainAppPath & " on http://127.0.0.1:" & port & "/, data in " & data)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(AddressOf Handle, context)
        Loop
    End Sub

    Private Sub Handle(state As Object)
        Dim context = CType(state, HttpListenerContext)
        Try
            HttpRuntime.ProcessRequest(New ListenerWorkerRequest(context))
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            Try
                context.Response.StatusCode = 500
                context.Response.Close()
            Catch
            End Try
        End Try
    End Sub

End Class

''' <summary>Hands one HttpListener request to ASP.NET and its answer back to the listener.</summary>
Public Class ListenerWorkerRequest
    Inherits SimpleWorkerRequest

    Private ReadOnly context As HttpListenerContext
    Private ReadOnly body As Byte()
    Private ReadOnly output As New MemoryStream()

    Public Sub New(context As HttpListenerContext)
        MyBase.New(context.Request.Url.AbsolutePath.TrimStart("/"c), context.Request.Url.Query.TrimStart("?"c), TextWriter.Null)
        Me.context = context
        Using ms As New MemoryStream()
            If context.Request.HasEntityBody Then context.Request.InputStream.CopyTo(ms)
            body = ms.ToArray()
        End Using
    End Sub

    Public Overrides Function GetUriPath() As String
        Return context.Request.Url.AbsolutePath
    End Function

    Public Overrides Function GetRawUrl() As String
        Return context.Request.RawUrl
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return context.Request.HttpMethod
    End Function

    Public Overrides Function GetHttpVersion() As String
        Return "HTTP/" & context.Request.ProtocolVersion.ToString()
    End Function

    Public Overrides Function GetRemoteAddress() As String
        Return context.Request.RemoteEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetRemotePort() As Integer
        Return context.Request.RemoteEndPoint.Port
    End Function

    Public Overrides Function GetLocalAddress() As String
        Return context.Request.LocalEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetLocalPort() As Integer
        Return context.Request.LocalEndPoint.Port
    End Function

    Public Overrides Function GetKnownRequestHeader(index As Integer) As String
        Return context.Request.Headers(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(name As String) As String
        Return context.Request.Headers(name)
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Dim list As New List(Of String())
        For Each name As String In context.Request.Headers.AllKeys
            If GetKnownRequestHeaderIndex(name) < 0 Then list.Add({name, context.Request.Headers(name)})
        Next
        Return list.ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return body
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Function GetTotalEntityBodyLength() As Integer
        Return body.Length
    End Function

    ''' <summary>
    ''' Always returns 0 because the constructor already read the whole body.
    ''' IsEntireEntityBodyIsPreloaded also reports the body as fully preloaded.
    ''' </summary>
    Public Overrides Function ReadEntityBody(buffer As Byte(), size As Integer) As Integer
        Return 0
    End Function

    Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
        context.Response.StatusCode = statusCode
        context.Response.StatusDescription = statusDescription
    End Sub

    Public Overrides Sub SendKnownResponseHeader(index As Integer, value As String)
        SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(name As String, value As String)
        Select Case name.ToLowerInvariant()
            Case "content-length", "transfer-encoding", "connection", "keep-alive", "server", "date"
                ' the listener writes these itself
            Case "content-type"
                context.Response.ContentType = value
            Case Else
                context.Response.Headers(name) = value
        End Select
    End Sub

    Public Overrides Sub SendResponseFromMemory(data As Byte(), length As Integer)
        output.Write(data, 0, length)
    End Sub

    Public Overrides Sub SendResponseFromFile(filename As String, offset As Long, length As Long)
        Using f = File.OpenRead(filename)
            f.Position = offset
            Dim buffer(CInt(If(length < 0, f.Length - offset, length)) - 1) As Byte
            Dim read = f.Read(buffer, 0, buffer.Length)
            output.Write(buffer, 0, read)
        End Using
    End Sub

    ''' <summary>
    ''' A file handle is not supported and throws. Only the file-name overload writes into the
    ''' buffered answer.
    ''' </summary>
    Public Overrides Sub SendResponseFromFile(handle As IntPtr, offset As Long, length As Long)
        Throw New NotSupportedException()
    End Sub

    ''' <summary>
    ''' Sends nothing at this point. The whole answer stays in the memory stream until EndOfRequest
    ''' sets its length and writes it out in one go.
    ''' </summary>
    Public Overrides Sub FlushResponse(finalFlush As Boolean)
    End Sub

    Public Overrides Sub EndOfRequest()
        Try
            context.Response.ContentLength64 = output.Length
            output.WriteTo(context.Response.OutputStream)
        Finally
            context.Response.Close()
        End Try
    End Sub

End Class
