' Stand-in for the BASP21 mail component (ProgId "basp21"), which the program creates with
' CreateObject("basp21"). It holds only the two members the program calls, RcvMail and ReadMail,
' and hands the POP3 and MIME work to MailKit and MimeKit.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports MailKit.Net.Pop3
Imports MailKit.Security
Imports MimeKit

<ProgId("basp21")>
Public Class Basp21

    ''' <summary>
    ''' POP3 on the port that the server names as "server:port", else on 110; a password given as
    ''' "A password" logs in with APOP, any other with USER/PASS. "SAVEALL" saves each message not
    ''' yet saved in the folder (a leading "&lt;" is dropped) under a name made from user, server
    ''' and UIDL; "SAVD n" saves message n and deletes it from the server. Returns the saved files'
    ''' paths as an array, nothing when none was saved, and the error message when the session
    ''' failed.
    ''' </summary>
    Public Function RcvMail(ByVal server As String, ByVal user As String, ByVal pass As String,
                            ByVal command As String, ByVal folder As String) As Object
        Dim saved As New List(Of String)
        Dim dir As String = folder.TrimStart("<"c)
        Try
            Using client As New Pop3Client()
                Dim host As String() = server.Split(":"c)
                client.Connect(host(0), If(host.Length > 1, CInt(host(1)), 110), SecureSocketOptions.None)
                client.AuthenticationMechanisms.Clear()
                If pass.StartsWith("A ") Then
                    pass = pass.Substring(2)
                Else
                    client.Capabilities = client.Capabilities And Not Pop3Capabilities.Apop
                End If
                client.Authenticate(user, pass)

                Dim uids As IList(Of String) = client.GetMessageUids()
                If command = "SAVEALL" Then
                    For i As Integer = 0 To uids.Count - 1
                        Dim file As String = MailFileName(dir, user, server, uids(i))
                        If Not System.IO.File.Exists(file) Then
                            SaveMessage(client, i, file)
                            saved.Add(file)
                        End If
                    Next
                ElseIf command.StartsWith("SAVD ") Then
                    Dim i As Integer = CInt(command.Substring(5)) - 1
                    Dim file As String = MailFileName(dir, user, server, uids(i))
                    SaveMessage(client, i, file)
                    saved.Add(file)
                    client.DeleteMessage(i)
                End If
                client.Disconnect(True)
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        If saved.Count = 0 Then Return Nothing
        Return saved.ToArray()
    End Function

    ''' <summary>
    ''' One entry "Name: value" for each name in the colon-separated list (header values decoded;
    ''' an option such as "nofile" gets an empty value, and attachments are never written), then
    ''' "Body: " and the text body decoded by its charset and transfer encoding.
    ''' </summary>
    Public Function ReadMail(ByVal file As String, ByVal para As String, ByVal folder As String) As Object
        Try
            Dim message As MimeMessage = MimeMessage.Load(file)
            Dim items As New List(Of String)
            For Each name As String In para.Split(New Char() {":"c}, StringSplitOptions.RemoveEmptyEntries)
                items.Add(StrConv(name, VbStrConv.ProperCase) & ": " & message.Headers(name))
            Next
            items.Add("Body: " & message.TextBody)
            Return items.ToArray()
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Private Shared Function MailFileName(ByVal dir As String, ByVal user As String, ByVal server As String, ByVal uid As String) As String
        Return dir & Regex.Replace(user & "@" & server & "_" & uid, "[^\w.@-]", "_") & ".eml"
    End Function

    Private Shared Sub SaveMessage(ByVal client As Pop3Client, ByVal index As Integer, ByVal file As String)
        Using source As Stream = client.GetStream(index), target As Stream = System.IO.File.Create(file)
            source.CopyTo(target)
        End Using
    End Sub
End Class
