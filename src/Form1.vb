''' <summary>
''' Scan window: the top bar takes three fixed octets, a start and end for the last octet, a timeout
''' and a hostname switch, and the Scan button runs Ctest.Scan per address, appending each result
''' line to the output box.
''' </summary>
Public Class Form1
    Inherits Form
    Friend TextBox1, TextBox2, TextBox3, TextBox4, TextBox5 As New TextBox With {.Width = 40}
    Friend TextBox7 As New TextBox With {.Width = 50, .Text = "1000"}
    Friend CheckBox1 As New CheckBox With {.Text = "Hostname"}
    Friend WithEvents Button1 As New Button With {.Text = "Scan"}
    Friend TextBox6 As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical,
        .Font = New Font(FontFamily.GenericMonospace, 10), .Dock = DockStyle.Fill}

    Public Sub New()
        Text = "FreeIPScanner1"
        Width = 640
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        bar.Controls.AddRange({New Label With {.Text = "From", .AutoSize = True}, TextBox1, TextBox2, TextBox3, TextBox4,
            New Label With {.Text = "to", .AutoSize = True}, TextBox5, New Label With {.Text = "Timeout (ms)", .AutoSize = True},
            TextBox7, CheckBox1, Button1})
        ' The output box is added before the bar so the bar docks to the top first and the filled
        ' box takes only the space left.
        Controls.AddRange({TextBox6, bar})
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim test As New Ctest
        ' The range is inclusive, so 1 to 2 scans .1 then .2; a start above the end scans nothing,
        ' and non-numeric text makes CInt throw.
        For octet = CInt(TextBox4.Text) To CInt(TextBox5.Text)
            TextBox6.AppendText(test.Scan(CheckBox1.Checked, TextBox1.Text, TextBox2.Text, TextBox3.Text, CStr(octet)) & vbCrLf)
        Next
    End Sub
End Class
