' Stand-in for the NullStudio Fetion SDK, which no registry serves, with only the members that
' Form1 calls. It does the Fetion server's part on the folder named by FETION_SERVER_DIR:
' accounts.txt (UTF-8) holds one account a line, "FetionNo,MobileNo,Password,DisplayName,Contacts",
' Contacts being the contacts' Fetion numbers separated by spaces, and inbox/<FetionNo>/ holds one
' file a message sent to that account, which SDK_ReceiveMessage hands on while that account is
' logged in.
Public Class FetionSDK
    Public ReadOnly AccountManager As New AccountManager(Me)
    Public ReadOnly ContactControl As New ContactControl(Me)
    Public Event SDK_ReceiveMessage(ByVal sender As Object, ByVal fe As [Event].SDK_ReceiveMessageEventArgs)
    ''' <summary>The logged-in account's Fetion number; Nothing while logged out.</summary>
    Friend UserNo As String
    Private inboxTimer As Threading.Timer
    ''' <summary>The logged-in account's inbox on the server it logged in to; Nothing while logged out.</summary>
    Private inbox As String
    Private ReadOnly inboxLock As New Object

    ''' <summary>Logs the account with Fetion number fetionNo in, or logs out for Nothing.</summary>
    Friend Sub SetUser(ByVal fetionNo As String)
        SyncLock inboxLock
            UserNo = fetionNo
            inbox = If(fetionNo Is Nothing, Nothing, ServerPath("inbox", fetionNo))
            If inboxTimer IsNot Nothing Then inboxTimer.Dispose()
            inboxTimer = If(fetionNo Is Nothing, Nothing, New Threading.Timer(AddressOf DeliverInbox, Nothing, 0, 500))
        End SyncLock
    End Sub

    ''' <summary>Raises SDK_ReceiveMessage for each message in the inbox, oldest first, taking it out.</summary>
    Private Sub DeliverInbox(ByVal state As Object)
        SyncLock inboxLock
            If inbox Is Nothing OrElse Not Directory.Exists(inbox) Then Return
            Try
                For Each message In Directory.GetFiles(inbox, "*.txt").OrderBy(Function(f) f, StringComparer.Ordinal)
                    Dim text = File.ReadAllText(message)
                    File.Delete(message)
                    RaiseEvent SDK_ReceiveMessage(Me, New [Event].SDK_ReceiveMessageEventArgs(text))
                Next
            Catch ex As IOException
                ' The folder or a message went away meanwhile, taken by another session: the next tick goes on.
            End Try
        End SyncLock
    End Sub

    Friend Shared Function ServerPath(ByVal ParamArray parts As String()) As String
        Return Path.Combine({Environment.GetEnvironmentVariable("FETION_SERVER_DIR")}.Concat(parts).ToArray)
    End Function

    ''' <summary>The account whose Fetion or mobile number is id, as its fields; else Nothing.</summary>
    Friend Shared Function FindAccount(ByVal id As String) As String()
        If id = "" Then Return Nothing
        Return File.ReadAllLines(ServerPath("accounts.txt")).Select(Function(line) line.Split(","c)).
            FirstOrDefault(Function(a) a.Length = 5 AndAlso (a(0) = id OrElse a(1) = id))
    End Function

    ''' <summary>The logged-in account's contacts, as their accounts' fields; empty when logged out.</summary>
    Friend Function Contacts() As List(Of String())
        If UserNo Is Nothing Then Return New List(Of String())
        Return FindAccount(UserNo)(4).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(no) FindAccount(no)).Where(Function(a) a IsNot Nothing).ToList
    End Function

    ''' <summary>Puts text into the inbox of the contact whose Fetion or mobile number is id: 1, else 0.</summary>
    Friend Function Deliver(ByVal id As String, ByVal text As String) As Integer
        Dim contact = Contacts().FirstOrDefault(Function(a) a(0) = id OrElse a(1) = id)
        If contact Is Nothing Then Return 0
        Dim folder = Directory.CreateDirectory(ServerPath("inbox", contact(0))).FullName
        Dim name = Path.Combine(folder, DateTime.UtcNow.Ticks.ToString("D19") & "-" & Guid.NewGuid.ToString("N"))
        File.WriteAllText(name & ".tmp", text)
        File.Move(name & ".tmp", name & ".txt")
        Return 1
    End Function
End Class

Public Class AccountManager
    Private ReadOnly sdk As FetionSDK
    Private userId, password As String

    Friend Sub New(ByVal sdk As FetionSDK)
        Me.sdk = sdk
    End Sub

    ''' <param name="flag">Form1 passes False; the stand-in does not use it.</param>
    Public Sub FillUserIdAndPassword(ByVal userId As String, ByVal password As String, ByVal flag As Boolean)
        Me.userId = userId
        Me.password = password
    End Sub

    ''' <summary>Logs in when the filled user is an account's Fetion or mobile number and the password is its own.</summary>
    Public Function Login() As Boolean
        Dim account = FetionSDK.FindAccount(userId)
        If account Is Nothing OrElse account(2) <> password Then Return False
        sdk.SetUser(account(0))
        Return True
    End Function

    Public Sub LoginOrLogout()
        If sdk.UserNo Is Nothing Then
            Login()
        Else
            sdk.SetUser(Nothing)
        End If
    End Sub
End Class

Public Class ContactControl
    Private ReadOnly sdk As FetionSDK
    Public ReadOnly SendIM, SendSMS As MessageSender

    Friend Sub New(ByVal sdk As FetionSDK)
        Me.sdk = sdk
        SendIM = New MessageSender(sdk)
        SendSMS = SendIM
    End Sub

    Public Function getAllContactList() As List(Of Contact)
        Return sdk.Contacts().Select(Function(a) New Contact(a(3), a(0), a(1))).ToList
    End Function
End Class

''' <summary>ContactControl's SendIM and SendSMS: both put the text into the contact's inbox.</summary>
Public Class MessageSender
    Private ReadOnly sdk As FetionSDK

    Friend Sub New(ByVal sdk As FetionSDK)
        Me.sdk = sdk
    End Sub

    Public Function SendIM(ByVal id As String, ByVal text As String) As Integer
        Return sdk.Deliver(id, text)
    End Function

    Public Function SendSMS(ByVal id As String, ByVal text As String) As Integer
        Return sdk.Deliver(id, text)
    End Function
End Class

Public Class Contact
    Public ReadOnly DisplayName As String
    Public ReadOnly Uri As New ContactUri
    Public ReadOnly PersonalInfo As New PersonalInfo

    Friend Sub New(ByVal displayName As String, ByVal fetionNo As String, ByVal mobileNo As String)
        Me.DisplayName = displayName
        Uri.Id = fetionNo
        PersonalInfo.MobileNo = mobileNo
    End Sub
End Class

Public Class ContactUri
    Public Id As String
End Class

Public Class PersonalInfo
    Public MobileNo As String
End Class

Namespace [Event]
    Public Class SDK_ReceiveMessageEventArgs
        Inherits EventArgs
        Public ReadOnly Message As String

        Friend Sub New(ByVal message As String)
            Me.Message = message
        End Sub
    End Class
End Namespace
