Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports BitcoinRT.My.MyProject
Imports Xunit

''' <summary>
''' Shares the "Form1" collection with RefreshTests, so xUnit runs these classes one at a time, not
''' in parallel, and both get the one ServiceFixture that sets the service URLs.
''' </summary>
<Collection("Form1")>
Public Class Form1Tests

    ''' <summary>
    ''' Gives this thread fresh default forms, as the program has at its start, in a new empty
    ''' working folder.
    ''' </summary>
    Friend Shared Function StartProgram() As BitcoinRT.Form1
        ' Clearing the My.Forms default instances makes the next access to Forms.Form1 build a new
        ' form, so no state carries over between tests.
        Forms.Form1 = Nothing
        Forms.Form2 = Nothing
        Forms.AboutBox1 = Nothing
        ' A fixed culture makes formatted money and parsed log timestamps predictable; a test may
        ' still change it later on this thread.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        ' Each call gets a new random temp folder, so relative files such as addresses.dat and
        ' log.dat start absent.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Return Forms.Form1
    End Function

    <Fact>
    Public Sub LoadAddressesJoinsThemWithPipesAndPutsOnePerLineInTheDialog()
        Dim form = StartProgram()
        ' The trailing blank line checks that empty lines are dropped from both the pipe-joined
        ' string and the dialog.
        File.WriteAllText("addresses.dat", "addrA" & vbCrLf & "addrB" & vbCrLf & vbCrLf)

        form.LoadAddresses()

        Assert.Equal("addrA|addrB", form.Addresses)
        Assert.Equal(New String() {"addrA", "addrB"}, Forms.Form2.txtAddresses.Lines)
    End Sub

    <Fact>
    Public Sub SaveInTheDialogWritesAddressesDatAndReloadsThem()
        Dim form = StartProgram()
        Forms.Form2.Show()
        Forms.Form2.txtAddresses.Text = "addrA" & vbCrLf & "addrB"
        Forms.Form2.btnSave.PerformClick()

        Assert.Equal(New String() {"addrA", "addrB"}, File.ReadAllLines("addresses.dat"))
        Assert.Equal("addrA|addrB", form.Addresses)

        ' Saving empty text must leave Addresses empty rather than keep the earlier list.
        Forms.Form2.Show()
        Forms.Form2.txtAddresses.Text = String.Empty
        Forms.Form2.btnSave.PerformClick()

        Assert.Equal(String.Empty, form.Addresses)
    End Sub

    <Fact>
    Public Sub ShowLogSwitchesBetweenTheTwoHeightsAndItsCheckMark()
        Dim form = StartProgram()
        ' The menu item toggles between 116 and 241, so starting at the short height makes the
        ' first click expand.
        form.Height = 116

        form.ShowLogMenuItem.PerformClick()
        Assert.Equal(241, form.Height)
        Assert.True(form.ShowLogMenuItem.Checked)

        form.ShowLogMenuItem.PerformClick()
        Assert.Equal(116, form.Height)
        Assert.False(form.ShowLogMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub LogWritesATimestampedLineToLogDatAndTheList()
        Dim form = StartProgram()

        form.Log("hello")

        Assert.Equal("hello", form.ListBox1.SelectedItem)
        Dim line = File.ReadAllLines("log.dat").Last()
        Assert.EndsWith(" - hello", line)
        ' The part before " - hello" must parse as a date within the last minute under the en-US
        ' culture set above.
        Assert.InRange(Date.Parse(line.Substring(0, line.Length - " - hello".Length)), Now.AddMinutes(-1), Now)
    End Sub

    <Fact>
    Public Sub TheTitleShowsTheValueWhileTheWindowIsNotFocused()
        Dim form = StartProgram()
        form.txtValue.Text = "$900.00"

        form.SetWindowText()

        ' The title takes txtValue's text unchanged.
        Assert.Equal("$900.00", form.Text)
    End Sub

    <Fact>
    Public Sub HelpAboutOpensTheAboutBox()
        Dim form = StartProgram()

        form.AboutToolStripMenuItem.PerformClick()

        Assert.True(Forms.AboutBox1.Visible)
        ' The title comes from the assembly info read in AboutBox1_Load.
        Assert.Equal("BitcoinRT", Forms.AboutBox1.lblTitle.Text)
    End Sub
End Class
