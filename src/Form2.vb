Public Class Form2
    ''' <summary>
    ''' Writes one address per line to addresses.dat and reloads them into Form1.Addresses.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        IO.File.WriteAllLines(Form1.File_AddressDat, txtAddresses.Lines)
        Form1.LoadAddresses()
        Me.Close()
    End Sub
End Class
