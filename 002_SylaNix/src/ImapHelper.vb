''' <summary>
''' The IMAP mailboxes that hold the user records and the ECG messages. The server ("host" or
''' "host:port", 993 when no port is given), the user and the password are the Code, Label and
''' Hint of the MenuItemInfo the caller hands in. A sender without a server, or a server that does
''' not answer, gives -1, Nothing, False or an empty list.
''' </summary>
Module ImapHelper

    Private Function WithFolder(Of T)(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal access As MailKit.FolderAccess, ByVal job As Func(Of MailKit.IMailFolder, T)) As T
        If pSender Is Nothing Then Return Nothing
        Try
            Using client As New MailKit.Net.Imap.ImapClient
                Dim server() As String = pSender.Code.Split(":"c)
                client.Connect(server(0), If(server.Length > 1, CInt(server(1)), 993), MailKit.Security.SecureSocketOptions.Auto)
                client.Authenticate(pSender.Label, pSender.Hint)
                Dim folder As MailKit.IMailFolder = client.GetFolder(folderName)
                folder.Open(access)
                Dim result As T = job(folder)
                client.Disconnect(True)
                Return result
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>The UID of the newest message whose subject is the given one; -1 when there is none.</summary>
    Public Function FindMessageUidBySubject(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal subject As String) As Integer
        Dim uids As List(Of MailKit.UniqueId) = WithFolder(pSender, folderName, MailKit.FolderAccess.ReadOnly,
            Function(f) f.Fetch(f.Search(MailKit.Search.SearchQuery.SubjectContains(subject)), New MailKit.FetchRequest(MailKit.MessageSummaryItems.Envelope Or MailKit.MessageSummaryItems.UniqueId)) _
                .Where(Function(m) m.Envelope.Subject = subject).Select(Function(m) m.UniqueId).ToList())
        If uids Is Nothing OrElse uids.Count = 0 Then Return -1
        Return CInt(uids.Last().Id)
    End Function

    ''' <summary>Deletes the messages of a comma-separated UID list from the current system's folder.</summary>
    Public Function DeleteMessageList(ByVal uidList As String, ByVal folderName As String) As Boolean
        Dim uids As MailKit.UniqueIdSet = Nothing
        If Not MailKit.UniqueIdSet.TryParse(uidList, uids) Then Return False
        Return WithFolder(AppGlobals.GetCurrentSystem(), folderName, MailKit.FolderAccess.ReadWrite,
            Function(f)
                MailKit.IMailFolderExtensions.AddFlags(f, uids, MailKit.MessageFlags.Deleted, True)
                f.Expunge(uids)
                Return True
            End Function)
    End Function

    ''' <summary>Stores data under the subject as base64 text, the body FetchBodyText hands back.</summary>
    Public Function AppendBinaryMessage(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal Subject As String, ByVal data As Byte()) As Boolean
        Dim message As New MimeKit.MimeMessage()
        message.Subject = Subject
        message.Body = New MimeKit.TextPart("plain") With {.Text = Convert.ToBase64String(data)}
        Return WithFolder(pSender, folderName, MailKit.FolderAccess.ReadWrite,
            Function(f)
                MailKit.IMailFolderExtensions.Append(f, message)
                Return True
            End Function)
    End Function

    ''' <summary>The text body of the message with the given UID; Nothing when it is absent.</summary>
    Public Function FetchBodyText(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal uid As String) As String
        Return WithFolder(pSender, folderName, MailKit.FolderAccess.ReadOnly,
            Function(f) New LumiSoft.Net.Mime.Mime(f.GetMessage(New MailKit.UniqueId(CUInt(uid)))).BodyText)
    End Function

    ''' <summary>Every message of the folder; never Nothing.</summary>
    Public Function GetMessages(ByVal pSender As MenuItemInfo, ByVal folderName As String) As List(Of LumiSoft.Net.Mime.Mime)
        Dim messages As List(Of LumiSoft.Net.Mime.Mime) = WithFolder(pSender, folderName, MailKit.FolderAccess.ReadOnly,
            Function(f) Enumerable.Range(0, f.Count).Select(Function(i) New LumiSoft.Net.Mime.Mime(f.GetMessage(i))).ToList())
        Return If(messages, New List(Of LumiSoft.Net.Mime.Mime))
    End Function

    ''' <summary>
    ''' Writes the attachment of message number record in the key's folder of the current system to
    ''' the data folder under the scan state's file name, which FrmMain then loads.
    ''' </summary>
    Public Function PrepareMessageFile(ByVal record As Integer, ByVal key As String, ByVal owner As Form) As Boolean
        owner.Cursor = Cursors.WaitCursor
        Dim done As Boolean = WithFolder(AppGlobals.GetCurrentSystem(), key, MailKit.FolderAccess.ReadOnly,
            Function(f)
                Dim attachment As MimeKit.MimePart = f.GetMessage(record).Attachments.OfType(Of MimeKit.MimePart)().First()
                IO.Directory.CreateDirectory(AppGlobals._dataFolder)
                Using file As IO.Stream = IO.File.Create(AppGlobals._dataFolder & AppGlobals._scanState.GetFileName())
                    attachment.Content.DecodeTo(file)
                End Using
                Return True
            End Function)
        owner.Cursor = Cursors.Default
        Return done
    End Function

End Module
