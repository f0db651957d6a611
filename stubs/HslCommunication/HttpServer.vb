' Stand-in for HslCommunication.Enthernet.HttpServer: an HttpListener on the caller's port that hands each request to HandleRequestFunc.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Namespace HslCommunication.Enthernet

    ''' <summary>
    ''' HTTP server. Each request's body is read as UTF-8 text and passed with the request and
    ''' response to HandleRequestFunc; its return string is sent back as the UTF-8 body (status 200).
    ''' An exception in the handler answers 500 with the exception message.
    ''' </summary>
    Public Class HttpServer
        Implements IDisposable

        Private Listener As HttpListener
        Private Running As Boolean

        Public Property HandleRequestFunc As Func(Of HttpListenerRequest, HttpListenerResponse, String, String)

        Public Sub New()
        End Sub

        ''' <summary>Listens on http://+:port/ (all host names) until Close.</summary>
        Public Sub Start(ByVal port As Integer)
            If Running Then Return
            Listener = New HttpListener()
            Listener.Prefixes.Add("http://+:" & port.ToString() & "/")
            Listener.Start()
            Running = True
            Dim serve_thread As New Thread(AddressOf Serve_Loop) With {.IsBackground = True}
            serve_thread.Start()
        End Sub

        Public Sub Close()
            Running = False
            Try
                If Listener IsNot Nothing Then Listener.Close()
            Catch
            End Try
        End Sub

        Private Sub Serve_Loop()
            While Running
                Dim context As HttpListenerContext
                Try
                    context = Listener.GetContext()
                Catch
                    If Not Running Then Exit While
                    Continue While
                End Try
                ThreadPool.QueueUserWorkItem(Sub(state) Handle_Context(context))
            End While
        End Sub

        Private Sub Handle_Context(ByVal context As HttpListenerContext)
            Dim request As HttpListenerRequest = context.Request
            Dim response As HttpListenerResponse = context.Response
            Dim body As String = ""
            Dim status As Integer = 200
            Dim reply As String
            Try
                If request.HasEntityBody Then
                    Using reader As New StreamReader(request.InputStream, If(request.ContentEncoding, Encoding.UTF8))
                        body = reader.ReadToEnd()
                    End Using
                End If
                Dim handler = HandleRequestFunc
                If handler Is Nothing Then
                    status = 404
                    reply = "No request handler"
                Else
                    reply = handler(request, response, body)
                End If
            Catch ex As Exception
                status = 500
                reply = ex.Message
            End Try
            Try
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(If(reply, ""))
                response.StatusCode = status
                If String.IsNullOrEmpty(response.ContentType) Then response.ContentType = "text/plain; charset=utf-8"
                response.ContentLength64 = bytes.Length
                response.OutputStream.Write(bytes, 0, bytes.Length)
                response.OutputStream.Close()
            Catch
            Finally
                Try
                    response.Close()
                Catch
                End Try
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

End Namespace
