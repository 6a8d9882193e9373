''' <summary>
''' These tests drive the default Form1 instance and Ctest directly against loopback addresses,
''' setting the timeout on that shared form because Scan reads it from there.
''' </summary>
Public Class ScanTests
    Const Reply = vbTab & "REPLY          " & vbTab

    <Fact>
    Sub ScanButtonListsEachAddressOfTheRange()
        Dim form = FreeIPScanner_1.My.MyProject.Forms.Form1
        form.Show()
        form.TextBox1.Text = "127"
        form.TextBox2.Text = "0"
        form.TextBox3.Text = "0"
        form.TextBox4.Text = "1"
        form.TextBox5.Text = "2"
        form.TextBox7.Text = "1000"
        form.Button1.PerformClick()
        ' The vbCrLf after each result leaves an empty last line.
        Assert.Equal({"127.0.0.1         " & Reply, "127.0.0.2         " & Reply, ""}, form.TextBox6.Lines)
        Assert.Equal("1", form.TextBox4.Text)
    End Sub

    <Fact>
    Sub HostnameNamesRepliesThatResolve()
        FreeIPScanner_1.My.MyProject.Forms.Form1.TextBox7.Text = "1000"
        Dim test As New Ctest
        Assert.Equal("127.0.0.1         " & Reply & "localhost", test.Scan(True, "127", "0", "0", "1"))
        Assert.Equal("127.0.0.10   " & Reply & "Not Available", test.Scan(True, "127", "0", "0", "10"))
        Assert.Equal("Not Available", New Ctest().hostname("", "127", "0", "0", "1"))
    End Sub

    <Fact>
    Sub ScanReportsTheErrorForANonNumericTimeout()
        FreeIPScanner_1.My.MyProject.Forms.Form1.TextBox7.Text = "abc"
        ' A bad timeout is reported in the result line rather than thrown.
        Assert.StartsWith("127.0.0.1" & vbTab & "ERROR: ", New Ctest().Scan(False, "127", "0", "0", "1"))
    End Sub
End Class
