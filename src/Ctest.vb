Imports Microsoft.VisualBasic
Imports System.Threading
Imports System
Imports System.Net.NetworkInformation
Imports System.Net
Public Class Ctest

    Sub New()

    End Sub
    Private goahead As Boolean = False

    Public Function Scan(ByRef HN As Boolean, ByRef str1 As String, ByRef str2 As String, ByRef str3 As String, ByRef str4 As String)
        Dim hostNameText As String = ""
        Dim result
        Dim replyText As String
        ' Timeout is in milliseconds. If the text is not numeric, CInt throws and Scan returns
        ' the address with the error.
        Dim timeout As String = Form1.TextBox7.Text
        Try
            If My.Computer.Network.Ping(str1 & "." & str2 & "." & str3 & "." & str4, CInt(timeout)) Then 'PING SUCCESSFUL,ENABLE SCANNING HOSTNAME
                replyText = "REPLY".PadRight(15)
                ' Must be set before the hostname call, which reads this flag instead of pinging
                ' again.
                goahead = True
                If (HN) Then
                    hostname(hostNameText, str1, str2, str3, str4)
                End If
            Else
                replyText = "NO REPLY" 'PING UNSUCCESSFUL,DISABLE SCANNING HOSTNAME
                goahead = False
            End If

            If str4.Length = 1 And str3.Length = 1 And str2.Length = 1 Then


                str4 = str4.PadRight(10)
            Else

                str4 = str4.PadRight(5)
            End If


            result = str1 & "." & str2 & "." & str3 & "." & str4 & vbTab & replyText & vbTab & hostNameText

            Return result
        Catch ex As Exception
            Return str1 & "." & str2 & "." & str3 & "." & str4 & vbTab & "ERROR: " & ex.Message
        End Try
    End Function


    Public Function hostname(ByRef result As String, ByRef str1 As String, ByRef str2 As String, ByRef str3 As String, ByRef str4 As String) As String

        Try
            If goahead Then
                result = System.Net.Dns.GetHostEntry(str1 & "." & str2 & "." & str3 & "." & str4).HostName 'IF IP IS REPLY,OBTAIN HOSTNAME
                ' GetHostEntry hands back the address itself, or throws, when no name resolves.
                If result = str1 & "." & str2 & "." & str3 & "." & str4 Then 'NO HOSTNAME FOR THE REPLY IP
                    result = "Not Available"
                End If
            End If
            If goahead = False Then 'IF THE IP SCANNED IS NOT REPLY,HOSTNAME WON'T BE OBTAINED
                result = "Not Available"
            End If
        Catch
            result = "Not Available"
        End Try
        Return result
    End Function


End Class
