' Stand-in for the publisher's web services: console program hosting sr2Stammdaten/sr2Content/sr2Benutzerkonto/sr2Lizenz/sr2Dokument/sr2Default.svc with WSHttpBinding (security None) and plain HTTP (/generate_204, shop root, /documents/) on one port.
Imports System.Net

Namespace Global.Server

  Public Module Program
    ''' <summary>Arguments: [port (default 8731)] [data folder (default: data beside the project)].</summary>
    Public Function Main(args As String()) As Integer
      Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8731)
      Store.DataPath = If(args.Length > 1, args(1), FindDataPath())
      Dim baseUrl As String = $"http://127.0.0.1:{port}/"

      Dim hosts As New List(Of ServiceHost)
      For Each service In {New With {.Name = "sr2Stammdaten", .Impl = CObj(New Sr2Stammdaten), .Contract = GetType(Isr2Stammdaten)},
                           New With {.Name = "sr2Content", .Impl = CObj(New Sr2Content), .Contract = GetType(Isr2Content)},
                           New With {.Name = "sr2Benutzerkonto", .Impl = CObj(New Sr2Benutzerkonto), .Contract = GetType(Isr2Benutzerkonto)},
                           New With {.Name = "sr2Lizenz", .Impl = CObj(New Sr2Lizenz), .Contract = GetType(Isr2Lizenz)},
                           New With {.Name = "sr2Dokument", .Impl = CObj(New Sr2Dokument), .Contract = GetType(Isr2Dokument)},
                           New With {.Name = "sr2Default", .Impl = CObj(New Sr2Default), .Contract = GetType(Isr2Default)}}
        Dim host As New ServiceHost(service.Impl)
        host.AddServiceEndpoint(service.Contract, Binding(), baseUrl & service.Name & ".svc")
        host.Open()
        hosts.Add(host)
      Next

      ' Mono's WCF listens on all addresses of the port, so the plain-HTTP listener joins it with the wildcard prefix.
      Dim web As New HttpListener()
      web.Prefixes.Add($"http://+:{port}/")
      web.Start()
      Console.WriteLine($"mSecure Reader stand-in server at {baseUrl} (data: {Path.GetFullPath(Store.DataPath)})")
      Do
        Dim context As HttpListenerContext = web.GetContext()
        Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(context))
      Loop
    End Function

    ''' <summary>The binding ServiceInstance.BindingWsHttp builds on the client side (message version Soap12/Addressing10, no reliable session).</summary>
    Private Function Binding() As WSHttpBinding
      Dim b As New WSHttpBinding(SecurityMode.None)
      b.MaxBufferPoolSize = Int32.MaxValue
      b.MaxReceivedMessageSize = Int32.MaxValue
      b.MessageEncoding = WSMessageEncoding.Text
      b.TextEncoding = Text.Encoding.UTF8
      b.ReaderQuotas.MaxDepth = Int32.MaxValue
      b.ReaderQuotas.MaxStringContentLength = Int32.MaxValue
      b.ReaderQuotas.MaxArrayLength = Int32.MaxValue
      b.ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
      b.ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
      b.TransactionFlow = False
      b.ReliableSession.Enabled = False
      b.ReceiveTimeout = TimeSpan.FromHours(10)
      Return b
    End Function

    ''' <summary>/generate_204 answers 204 (connectivity check), / answers 200 (shop check), /documents/NAME serves data/documents/NAME.</summary>
    Private Sub Serve(context As HttpListenerContext)
      Try
        Dim p As String = context.Request.Url.AbsolutePath
        If p.Equals("/generate_204", StringComparison.OrdinalIgnoreCase) Then
          context.Response.StatusCode = 204
        ElseIf p = "/" Then
          Write(context, 200, "text/html; charset=utf-8", Text.Encoding.UTF8.GetBytes("<html><body>mSecure Reader stand-in shop</body></html>"))
        ElseIf p.StartsWith("/documents/", StringComparison.OrdinalIgnoreCase) Then
          Dim name As String = Path.GetFileName(Uri.UnescapeDataString(p.Substring("/documents/".Length)))
          Dim file As String = Path.Combine(Store.DataPath, "documents", name)
          If name.Length > 0 AndAlso IO.File.Exists(file) Then
            Write(context, 200, "application/octet-stream", IO.File.ReadAllBytes(file))
          Else
            context.Response.StatusCode = 404
          End If
        Else
          context.Response.StatusCode = 404
        End If
      Catch ex As Exception
        Console.WriteLine(ex.Message)
        context.Response.StatusCode = 500
      Finally
        context.Response.Close()
      End Try
    End Sub

    Private Sub Write(context As HttpListenerContext, status As Integer, contentType As String, body As Byte())
      context.Response.StatusCode = status
      context.Response.ContentType = contentType
      context.Response.ContentLength64 = body.Length
      context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    Private Function FindDataPath() As String
      Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
      While dir IsNot Nothing
        If Directory.Exists(Path.Combine(dir.FullName, "data")) AndAlso File.Exists(Path.Combine(dir.FullName, "Server.vbproj")) Then Return Path.Combine(dir.FullName, "data")
        dir = dir.Parent
      End While
      Return "data"
    End Function
  End Module

End Namespace
