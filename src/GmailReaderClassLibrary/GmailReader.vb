Imports System.Net
Imports System.Xml

''' <summary>
''' One message of the unread-mail feed.
''' </summary>
Public Class GmailMessage
    Public Title As String
    Public Summary As String
    Public Id As String
    Public AuthorName As String
End Class

''' <summary>
''' Reads an account's unread-mail Atom 0.3 feed with HTTP Basic credentials. A refused login or a
''' missing page is thrown as the WebException whose message carries the status code.
''' </summary>
Public Class GmailReader
    Public FullCount As Integer
    Public Messages As New List(Of GmailMessage)

    Public Sub Read(ByVal FeedUrl As String, ByVal Username As String, ByVal Password As String)
        Dim Feed As New XmlDocument
        Using Client As New WebClient
            Client.Credentials = New NetworkCredential(Username, Password)
            Client.Encoding = System.Text.Encoding.UTF8
            Feed.LoadXml(Client.DownloadString(FeedUrl))
        End Using
        Dim Atom As New XmlNamespaceManager(Feed.NameTable)
        Atom.AddNamespace("atom", "http://purl.org/atom/ns#")
        FullCount = CInt(Feed.SelectSingleNode("/atom:feed/atom:fullcount", Atom).InnerText)
        Messages.Clear()
        For Each Entry As XmlNode In Feed.SelectNodes("/atom:feed/atom:entry", Atom)
            Dim Message As New GmailMessage
            Message.Title = Entry.SelectSingleNode("atom:title", Atom).InnerText
            Message.Summary = Entry.SelectSingleNode("atom:summary", Atom).InnerText
            Message.Id = Entry.SelectSingleNode("atom:id", Atom).InnerText
            Message.AuthorName = Entry.SelectSingleNode("atom:author/atom:name", Atom).InnerText
            Messages.Add(Message)
        Next
    End Sub
End Class
