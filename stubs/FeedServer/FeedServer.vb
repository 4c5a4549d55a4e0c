' Stand-in for Gmail's unread-mail feed server, which cannot be reached here: it serves the same
' Atom 0.3 feed at /mail/feed/atom on 127.0.0.1, with HTTP Basic login, built on every request from a
' mailbox file whose lines are
'   account|user name|password
'   mail|user name|id|author name|author email|issued|subject|summary
' Run: mono FeedServer.exe PORT MAILBOX
Imports System.Text
Imports System.Threading
Imports System.Xml

Public Module FeedServer

    Public Sub Main(ByVal Args As String())
        Start(CInt(Args(0)), Args(1))
        Console.WriteLine("Feed server on http://127.0.0.1:" & Args(0) & "/mail/feed/atom, mailbox " & Args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Listens on 127.0.0.1:Port on a background thread.</summary>
    Public Function Start(ByVal Port As Integer, ByVal Mailbox As String) As HttpListener
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Dim Worker As New Thread(Sub()
                                     While Listener.IsListening
                                         Dim Context As HttpListenerContext
                                         Try
                                             Context = Listener.GetContext()
                                         Catch ex As HttpListenerException
                                             Exit While
                                         End Try
                                         Answer(Context, Mailbox)
                                     End While
                                 End Sub)
        Worker.IsBackground = True
        Worker.Start()
        Return Listener
    End Function

    Private Sub Answer(ByVal Context As HttpListenerContext, ByVal Mailbox As String)
        Dim Lines As String() = File.ReadAllLines(Mailbox)
        Dim User As String = Nothing
        Dim Header As String = Context.Request.Headers("Authorization")
        If Header IsNot Nothing AndAlso Header.StartsWith("Basic ") Then
            Dim Pair As String() = Encoding.UTF8.GetString(Convert.FromBase64String(Header.Substring(6))).Split(New Char() {":"c}, 2)
            If Pair.Length = 2 AndAlso Array.IndexOf(Lines, "account|" & Pair(0) & "|" & Pair(1)) >= 0 Then User = Pair(0)
        End If
        If Context.Request.Url.AbsolutePath <> "/mail/feed/atom" Then
            Context.Response.StatusCode = 404
        ElseIf User Is Nothing Then
            Context.Response.StatusCode = 401
            Context.Response.AddHeader("WWW-Authenticate", "Basic realm=""New mail feed""")
        Else
            Dim Body As Byte() = Feed(User, Lines, Context.Request.Url.GetLeftPart(UriPartial.Authority))
            Context.Response.ContentType = "application/atom+xml; charset=UTF-8"
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
        End If
        Context.Response.Close()
    End Sub

    Private Function Feed(ByVal User As String, ByVal Lines As String(), ByVal Server As String) As Byte()
        Dim Mails = Array.FindAll(Lines, Function(Line) Line.StartsWith("mail|" & User & "|"))
        Dim Text As New MemoryStream
        Using Writer As XmlWriter = XmlWriter.Create(Text, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            Writer.WriteStartElement("feed", "http://purl.org/atom/ns#")
            Writer.WriteAttributeString("version", "0.3")
            Writer.WriteElementString("title", "Gmail - Inbox for " & User)
            Writer.WriteElementString("tagline", "New messages in your Gmail Inbox")
            Writer.WriteElementString("fullcount", Mails.Length.ToString)
            WriteLink(Writer, Server & "/mail")
            Writer.WriteElementString("modified", DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ssZ"))
            For Each Mail As String In Mails
                Dim Field As String() = Mail.Split("|"c)
                Writer.WriteStartElement("entry")
                Writer.WriteElementString("title", Field(6))
                Writer.WriteElementString("summary", Field(7))
                WriteLink(Writer, Server & "/mail?message_id=" & Field(2))
                Writer.WriteElementString("modified", Field(5))
                Writer.WriteElementString("issued", Field(5))
                Writer.WriteElementString("id", "tag:gmail.google.com,2004:" & Field(2))
                Writer.WriteStartElement("author")
                Writer.WriteElementString("name", Field(3))
                Writer.WriteElementString("email", Field(4))
                Writer.WriteEndElement()
                Writer.WriteEndElement()
            Next
            Writer.WriteEndElement()
        End Using
        Return Text.ToArray
    End Function

    Private Sub WriteLink(ByVal Writer As XmlWriter, ByVal Href As String)
        Writer.WriteStartElement("link")
        Writer.WriteAttributeString("rel", "alternate")
        Writer.WriteAttributeString("href", Href)
        Writer.WriteAttributeString("type", "text/html")
        Writer.WriteEndElement()
    End Sub
End Module
