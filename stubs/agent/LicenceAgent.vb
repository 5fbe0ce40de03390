' Stand-in for the maker's licence agent at http://localhost:521/: it refuses every request
' (HTTP 403, empty body), so the monitor stays unlicensed.
Imports System.Net

Module LicenceAgent
    Sub Main()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:521/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            context.Response.StatusCode = 403
            context.Response.Close()
        Loop
    End Sub
End Module
