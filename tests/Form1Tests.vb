<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test drives Form1 as the program creates it, on a server folder of its own: account 1001
''' has the contacts 1002 and 1003; 1004 is no one's contact.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own randomly named folder under the temp path, so no test sees
    ''' another's accounts or inbox files.
    ''' </summary>
    Private ReadOnly server As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
    Private ReadOnly form As 田草飞信.Form1

    Public Sub New()
        Directory.CreateDirectory(server)
        File.WriteAllLines(Path.Combine(server, "accounts.txt"), {
            "1001,13900000001,p1,甲,1002 1003",
            "1002,13900000002,p2,乙,1001",
            "1003,13900000003,p3,丙,1001",
            "1004,13900000004,p4,丁,"})
        ' This is set before Form1 is created. FetionSDK.ServerPath reads FETION_SERVER_DIR on
        ' every call, and the variable is shared by the whole process, which is why the assembly
        ' turns off parallel test runs.
        Environment.SetEnvironmentVariable("FETION_SERVER_DIR", server)
        form = New 田草飞信.Form1
        ' WinForms reports a child control's Visible as False while its form is not shown, so the
        ' visibility asserts need the form shown.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        ' The recursive delete also removes every inbox folder that sends created under this
        ' server.
        Directory.Delete(server, True)
    End Sub

    ''' <summary>
    ''' Searches the whole control tree and takes the first match. An unknown name throws
    ''' IndexOutOfRangeException, and a control of another type throws InvalidCastException.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub Click(ByVal name As String)
        Find(Of Button)(name).PerformClick()
    End Sub

    Private Function LogIn(ByVal user As String, ByVal password As String) As String
        Find(Of TextBox)("Txt_User").Text = user
        Find(Of TextBox)("Txt_Password").Text = password
        Click("Btn_Login")
        Return Find(Of Label)("Label_LoginPrompt").Text
    End Function

    ''' <summary>
    ''' Always clicks Btn_SendIM. Whether an IM or an SMS goes out depends on the radio button the
    ''' test checked beforehand. The label is returned so that callers can check its colour as well
    ''' as its text.
    ''' </summary>
    Private Function Send(ByVal id As String, ByVal text As String) As Label
        Find(Of TextBox)("Txt_SendID").Text = id
        Find(Of TextBox)("Txt_SendContent").Text = text
        Click("Btn_SendIM")
        Return Find(Of Label)("Label_SendOkOrNOt")
    End Function

    ''' <summary>Sends an IM from a second session of its own, logged in as 1002.</summary>
    Private Shared Function SendFrom1002(ByVal id As String, ByVal text As String) As Integer
        ' This separate FetionSDK has its own timer and inbox, so logging in as 1002 here leaves
        ' the form's session untouched.
        Dim contact As New NullStudio.Fetion_SDK.FetionSDK
        contact.AccountManager.FillUserIdAndPassword("1002", "p2", False)
        ' A failed login stops the test before anything is sent, because Deliver returns 0 while
        ' its session is logged out.
        Assert.True(contact.AccountManager.Login)
        Return contact.ContactControl.SendIM.SendIM(id, text)
    End Function

    Private Function Inbox(ByVal fetionNo As String) As String()
        ' Reads messages straight from disk. Deliver creates the folder only on a successful send,
        ' and a logged-in session deletes the messages it raises, so this sees only what no
        ' session has taken.
        Dim folder = Path.Combine(server, "inbox", fetionNo)
        If Not Directory.Exists(folder) Then Return {}
        Return Directory.GetFiles(folder).Select(Function(f) File.ReadAllText(f)).ToArray
    End Function

    <Fact>
    Public Sub StartShowsOnlyTheLoginBox()
        Assert.Equal("田草飞信客户端", form.Text)
        Assert.True(Find(Of GroupBox)("GroupBox_Login").Visible)
        Assert.Equal(New Point(150, 120), Find(Of GroupBox)("GroupBox_Login").Location)
        Assert.False(Find(Of GroupBox)("GroupBox_Main").Visible)
    End Sub

    <Fact>
    Public Sub LoginWithTheRightPasswordShowsTheMainBox()
        Assert.Equal("已经登陆成功", LogIn("1001", "p1"))
        Assert.True(Find(Of GroupBox)("GroupBox_Main").Visible)
        Assert.False(Find(Of GroupBox)("GroupBox_Login").Visible)
    End Sub

    <Fact>
    Public Sub LoginTakesTheMobileNumberAndRefusesAWrongPasswordUnknownOrEmptyUser()
        Assert.Equal("登陆失败！", LogIn("1001", "p2"))
        Assert.Equal("登陆失败！", LogIn("1005", "p1"))
        ' FindAccount returns Nothing for an empty id without reading accounts.txt, so Login
        ' fails.
        Assert.Equal("登陆失败！", LogIn("", ""))
        Assert.False(Find(Of GroupBox)("GroupBox_Main").Visible)
        ' 13900000001 matches field 1 of account 1001's line, so the session is 1001's.
        Assert.Equal("已经登陆成功", LogIn("13900000001", "p1"))
    End Sub

    <Fact>
    Public Sub ReadFriendsListsEachContactOnceEvenWhenReadTwice()
        LogIn("1001", "p1")
        Click("Button_ReadFriend")
        ' The second click checks that reading again does not add duplicate rows.
        Click("Button_ReadFriend")
        Dim grid = Find(Of DataGridView)("Grid_FriendList")
        ' Skips the grid's placeholder new row. Each remaining row joins the name, Fetion number
        ' and mobile number in the order of 1001's contacts in accounts.txt.
        Dim rows = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join(",", r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value))
        Assert.Equal({"乙,1002,13900000002", "丙,1003,13900000003"}, rows)
    End Sub

    <Fact>
    Public Sub ClickingAFriendPutsItsFetionNumberIntoTheSendToBox()
        LogIn("1001", "p1")
        Click("Button_ReadFriend")
        Dim grid = Find(Of DataGridView)("Grid_FriendList")
        grid.CurrentCell = grid.Rows(1).Cells(0)
        ' OnCellContentClick is protected, so reflection is used to raise CellContentClick on row
        ' 1, which holds 1003.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(grid, {New DataGridViewCellEventArgs(0, 1)})
        Assert.Equal("1003", Find(Of TextBox)("Txt_SendID").Text)
    End Sub

    <Fact>
    Public Sub SendingAnIMToAContactReachesItsInbox()
        LogIn("1001", "p1")
        Dim result = Send("1002", "你好")
        Assert.Equal("恭喜你，成功发送！", result.Text)
        Assert.Equal(Color.Green, result.ForeColor)
        Assert.Equal({"你好"}, Inbox("1002"))
    End Sub

    <Fact>
    Public Sub SMSGoesByMobileNumberAndNothingReachesOneWhoIsNoContact()
        LogIn("1001", "p1")
        Find(Of RadioButton)("RadioButton_SMS").Checked = True
        ' Deliver matches 13900000003 against the contacts' mobile field, then files the message
        ' under Fetion number 1003.
        Assert.Equal("恭喜你，成功发送！", Send("13900000003", "短信").Text)
        Assert.Equal({"短信"}, Inbox("1003"))
        ' 1004 has an account but is not among 1001's contacts, so Deliver returns 0 and creates
        ' no folder.
        Dim result = Send("1004", "陌生人")
        Assert.Equal("对不住，发送失败！", result.Text)
        Assert.Equal(Color.Red, result.ForeColor)
        Assert.Empty(Inbox("1004"))
    End Sub

    <Fact>
    Public Sub LogOffEndsTheSessionAndTheLoginBoxTakesAnotherUser()
        LogIn("1001", "p1")
        Click("Button_LogoOff")
        Assert.False(Find(Of GroupBox)("GroupBox_Main").Visible)
        Assert.True(Find(Of GroupBox)("GroupBox_Login").Visible)
        SendFrom1002("1001", "还在吗")
        ' A session still open for 1001 would take the message out of its inbox.
        Threading.Thread.Sleep(1500)
        Assert.Equal({"还在吗"}, Inbox("1001"))
        Assert.Equal("已经登陆成功", LogIn("1002", "p2"))
    End Sub

    <Fact>
    Public Sub ReceiveShowsTheMessageAContactSent()
        LogIn("1001", "p1")
        ' 1001 is among 1002's contacts, so Deliver returns 1 and the form's session picks the
        ' message up on a later tick.
        Assert.NotEqual(0, SendFrom1002("1001", "乙来信"))
        Dim shown As String = Nothing
        AddHandler form.SDK_ReceiveMessage, Sub(sender, fe) If fe IsNot Nothing Then shown = fe.Message
        ' The click shows the message in a message box; this timer closes it.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            ' Up to 50 tries at 100 ms each before the assert reports failure.
            For tries = 1 To 50
                If shown IsNot Nothing Then Exit For
                Threading.Thread.Sleep(100)
                Click("Button1")
            Next
            Assert.Equal("乙来信", shown)
            ' The next user of the form is not shown the message.
            Click("Button_LogoOff")
            LogIn("1001", "p1")
            ' The reset means any message raised for the new login would show up as a non-Nothing
            ' value.
            shown = Nothing
            Click("Button1")
        End Using
        Assert.Null(shown)
    End Sub
End Class
