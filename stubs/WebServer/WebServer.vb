' STAND-IN for the maker's web server (Zenvozo), which can't be had here. It listens on 127.0.0.1
' at the port of the base library's setting UrlServer, answers the update question
' ("aggiornamento") from aggiornamento.txt beside it (line 1: version, line 2: download link) and
' refuses every activation code ("attiva").
Imports System.IO
Imports System.Net
Imports System.Threading

Public Module WebServer

    Sub Main()
        Dim porta = New Uri(Global.it.zenvozo.base.My.MySettings.Default.UrlServer).Port
        Avvia(porta, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "aggiornamento.txt"))
        Console.WriteLine("Server in ascolto su http://127.0.0.1:{0}/", porta)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Avvia l'ascolto su 127.0.0.1 alla porta data; le richieste sono servite su un thread a parte
    ''' fino a Stop del listener restituito.
    ''' </summary>
    Public Function Avvia(porta As Integer, fileAggiorn As String) As HttpListener
        Dim l As New HttpListener
        l.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", porta))
        l.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim ctx As HttpListenerContext
                                    Try
                                        ctx = l.GetContext()
                                    Catch ex As HttpListenerException ' listener chiuso
                                        Exit Do
                                    End Try
                                    Rispondi(ctx, fileAggiorn)
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
        Return l
    End Function

    Private Sub Rispondi(ctx As HttpListenerContext, fileAggiorn As String)
        Dim testo As String
        Select Case ctx.Request.Url.AbsolutePath
            Case "/aggiornamento"
                testo = File.ReadAllText(fileAggiorn)
            Case "/attiva"
                ctx.Response.StatusCode = 403
                testo = String.Format("Il codice di attivazione '{0}' non è valido per la macchina {1}.",
                                      ctx.Request.QueryString("codice"), ctx.Request.QueryString("sn"))
            Case Else
                ctx.Response.StatusCode = 404
                testo = "Richiesta sconosciuta."
        End Select
        Dim b = Text.Encoding.UTF8.GetBytes(testo)
        ctx.Response.ContentType = "text/plain; charset=utf-8"
        ctx.Response.ContentLength64 = b.Length
        ctx.Response.OutputStream.Write(b, 0, b.Length)
        ctx.Response.Close()
    End Sub
End Module
