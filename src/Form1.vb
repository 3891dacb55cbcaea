' Tracks the combined balance of a set of addresses and its currency value in a Windows form,
' refreshing on a timer. Loading reads addresses.dat into a pipe-separated list. Each timer tick
' shows placeholder text and calls UpdateData, which fetches the spot price and a multi-address
' balance report, sums the balances and fills the text boxes. The last total is kept between ticks
' so that a changed balance raises a tray balloon. Request errors are caught and passed to Log,
' which writes to the list box and to log.dat.
Imports Bitcoin
Imports Bitcoin.CoinBase
Imports Newtonsoft.Json
Imports System.Net
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Turns the summed integer balances into the displayed unit, for example 150000000 / 100000000
    ''' = 1.5.
    ''' </summary>
    Public Divisor As Long = 100000000

    Private _Balance As Long = -1

    ''' <summary>
    ''' Pipe-separated address list that fills the {0} placeholder of the multi-address URL.
    ''' </summary>
    Public Addresses As String = String.Empty
    Public Const File_AddressDat As String = "addresses.dat"
    Public Const File_LogDat As String = "log.dat"
    Public Const Title As String = "Bitcoin RT"

    ' Each service URL can be pointed elsewhere by an environment variable of the same name.
    Public Shared ReadOnly CoinbaseAPIURL As String = If(Environment.GetEnvironmentVariable("CoinbaseAPIURL"), "https://coinbase.com/api/v1/prices/spot_rate")

    Public Shared ReadOnly BlockchainMultiAddressURL As String = If(Environment.GetEnvironmentVariable("BlockchainMultiAddressURL"), "https://blockchain.info/multiaddr?active={0}")

    Public Sub UpdateData()
        Me.Cursor = Cursors.WaitCursor
        Try

            ' The spot price is fetched before the balances, so a bad price string makes
            ' Double.Parse throw and skips the whole refresh.
            Dim Price As Double = Double.Parse(GetSpotPrice(), Globalization.CultureInfo.InvariantCulture)

            Dim money As Long = 0
            Dim multiAddress As New MultiBitcoin.Bitcoin
            Dim content As String = String.Empty

            Using client As New WebClient()
                Dim url = String.Format(BlockchainMultiAddressURL, Addresses)

                content = client.DownloadString(url)
            End Using

            multiAddress = JsonConvert.DeserializeObject(Of MultiBitcoin.Bitcoin)(content)

            ' Each final_balance is an integer amount, so summing in a Long keeps the total exact
            ' until the division for display.
            For Each Address As MultiBitcoin.Address In multiAddress.addresses
                money += Address.final_balance
            Next

            ' Long divided by Long gives a Double in VB, so the fraction is kept.
            txtBalance.Text = String.Format("{0}", (money / Divisor))
            txtCurrentPrice.Text = String.Format("{0}", FormatCurrency(Price, 2, , , TriState.True))
            ' Price was read with the invariant culture above; 1.5 coins at 600 gives $900.00.
            txtValue.Text = String.Format("{0}", FormatCurrency(((money / Divisor) * Price), 2, , , TriState.True))

            ' _Balance starts at -1, so the first successful refresh only records the balance and
            ' shows no balloon.
            If (_Balance <> money And _Balance <> -1) Then
                ' The balloon reports the new balance and the signed change from
                ' CalcBalanceChange.
                Me.NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                Me.NotifyIcon1.BalloonTipText = "New balance is:" & (money / Divisor) & " " & CalcBalanceChange((_Balance / Divisor), (money / Divisor))
                Me.NotifyIcon1.BalloonTipTitle = "Bitcoin RT - Balance change notification"
                Me.NotifyIcon1.ShowBalloonTip(10000)
            End If


            ' Recorded only after a successful refresh, so a failed tick leaves the old total to
            ' compare against next time.
            _Balance = money
        Catch ex As Exception
            Log(ex)
        End Try


        ' Runs after the catch, so the wait cursor is cleared even when a request fails.
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub SetWindowText()
        ' An unfocused or minimized window shows the current value in its caption; otherwise it
        ' shows the plain title.
        If (Not Me.Focused) Then
            Me.Text = txtValue.Text
            Return
        End If

        If (Me.WindowState = FormWindowState.Minimized) Then
            Me.Text = txtValue.Text
        Else
            If (Me.WindowState = FormWindowState.Normal) Then
                Me.Text = Title
            Else
                Me.Text = Title
            End If

        End If
    End Sub

    Public Function GetSpotPrice() As String
        Dim result As New Bitcoin.CoinBase.SpotPrice

        Try

            ' If the download or parse fails, the error is logged and the amount of the unfilled
            ' object is returned, leaving the caller's parse and catch to handle it.
            Using client As New WebClient()
                Dim content = client.DownloadString(CoinbaseAPIURL)

                result = JsonConvert.DeserializeObject(Of Bitcoin.CoinBase.SpotPrice)(content)
            End Using
        Catch ex As Exception
            Log(ex)

        End Try

        Return result.amount
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowLogMenuItem.Checked = False
        ' The form is shown first so that it is visible behind any address dialog opened below.
        Me.Show()

        LoadAddresses()

        If Addresses.Length < 1 Then
            AddAddress()
        End If

        ' An interval of 1 makes the first tick fire almost at once; the tick handler then raises
        ' it to 10000.
        Timer1.Interval = 1
        Timer1.Enabled = True
        ListBox1.Items.Add("Fetching Data...")
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1


    End Sub

    Public Sub LoadAddresses()
        Log("Loading Addresses...")

        Try
            If (File.Exists(File_AddressDat)) Then
                Dim lines As String() = File.ReadAllLines(File_AddressDat)

                ' The lines are joined with pipes and trailing pipes are trimmed, so "a", "b", ""
                ' becomes "a|b"; the dialog shows the same list one per line.
                Form2.txtAddresses.Text = Replace(String.Join("|", lines).TrimEnd("|"c), "|", vbCrLf)
                Addresses = String.Join("|", lines).TrimEnd("|"c)

            Else
                ' A missing file is created empty, and the user is then asked for an address.
                File.Create(File_AddressDat).Close()

                AddAddress()

            End If
        Catch ex As Exception
            Log(ex)

        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not Addresses.Length > 0 Then
            ' The timer is stopped while the modal dialog is open so that ticks cannot run during
            ' it.
            Timer1.Enabled = False
            AddAddress()
            Timer1.Enabled = True
        End If

        txtBalance.Text = "Refreshing..."
        txtCurrentPrice.Text = "Refreshing..."
        txtValue.Text = "Refreshing..."

        ' Repaints the placeholders before UpdateData blocks the UI thread with its downloads.
        Me.Refresh()

        SetWindowText()

        If Timer1.Interval = 1 Then
            Timer1.Interval = 10000
        End If

        UpdateData()

        SetWindowText()
    End Sub

    Private Sub AddAddress()
        Form2.ShowDialog()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        AddAddress()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Form1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        SetWindowText()
    End Sub

    Private Sub Log(ByVal Ex As Exception)
        ' Message and stack trace are logged as two separate entries.
        Log(Ex.Message)
        Log(Ex.StackTrace)
    End Sub

    Public Sub Log(ByVal Message As String)
        ' All errors are swallowed, so logging from a catch block cannot throw again.
        Try
            ListBox1.Items.Add(Message)
            ListBox1.SelectedIndex = ListBox1.Items.Count - 1

            If Not File.Exists(File_LogDat) Then
                File.Create(File_LogDat).Close()
            End If

            Dim sw As StreamWriter = File.AppendText(File_LogDat)
            sw.AutoFlush = True
            sw.WriteLine(String.Format("{0} - {1}", Now, Message))
            sw.Close()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowLogMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLogMenuItem.Click
        ' Toggles the log area by height; any height other than 116 collapses the window back to
        ' 116.
        If (Me.Height = 116) Then
            Me.Height = 241
            ShowLogMenuItem.Checked = True

        Else
            Me.Height = 116
            ShowLogMenuItem.Checked = False
        End If
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal

        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub AddressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressToolStripMenuItem.Click
        AddAddress()
    End Sub

    Private Function CalcBalanceChange(ByVal PrevBalance As Decimal, ByVal NewBalance As Decimal) As String
        Dim result As String = String.Empty

        ' Produces a leading space and sign, e.g. 1.5 to 1.25 gives " -0.25"; equal balances give
        ' " +0".
        If (PrevBalance > NewBalance) Then
            result = " -" & (PrevBalance - NewBalance)
        Else
            result = " +" & (NewBalance - PrevBalance)

        End If
        Return result
    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub
End Class
