' Stand-in for the two outside services that Form1 polls, the spot-rate service and the
' multi-address balance service, so the program runs and is tested here without them.
' Usage: mono ServiceStub.exe PORT LEDGER
' It listens on 127.0.0.1:PORT. LEDGER is a text file, read again at every request: a line
' "price 600.00", then a line "ADDRESS BALANCE" for each address, the balance in the smallest
' unit; an address that is not in it has balance 0.
Imports System.Net
Imports Newtonsoft.Json

Module ServiceStub
    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", args(0)))
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Dim ledger = ReadLedger(args(1))
            Dim body As String = String.Empty

            Select Case context.Request.Url.AbsolutePath
                Case "/api/v1/prices/spot_rate"
                    body = JsonConvert.SerializeObject(New With {.amount = ledger("price"), .currency = "USD"})
                Case "/multiaddr"
                    Dim addresses = From address In context.Request.QueryString("active").Split("|"c)
                                    Select New With {.address = address, .final_balance = If(ledger.ContainsKey(address), CLng(ledger(address)), 0L)}
                    body = JsonConvert.SerializeObject(New With {.addresses = addresses})
                Case Else
                    context.Response.StatusCode = 404
            End Select

            Dim bytes = Text.Encoding.UTF8.GetBytes(body)
            context.Response.ContentType = "application/json"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function ReadLedger(ByVal path As String) As Dictionary(Of String, String)
        Dim ledger As New Dictionary(Of String, String)
        For Each line In IO.File.ReadAllLines(path)
            Dim fields = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length = 2 Then ledger(fields(0)) = fields(1)
        Next
        Return ledger
    End Function
End Module
