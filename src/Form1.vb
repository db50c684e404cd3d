Imports NullStudio.Fetion_SDK
Public Class Form1
    ''' <summary>
    ''' Raised only by Button1_Click, which passes on the message args stored in received.
    ''' </summary>
    Public Event SDK_ReceiveMessage(ByVal sender As Object, ByVal fe As [Event].SDK_ReceiveMessageEventArgs)
    Dim WithEvents fetion As New FetionSDK
    ''' <summary>The latest message that the SDK handed on; Nothing until one arrives and after logging off.</summary>
    Dim received As [Event].SDK_ReceiveMessageEventArgs

    ''' <summary>
    ''' Each incoming message overwrites received, so only the latest one is kept for Button1_Click
    ''' to show.
    ''' </summary>
    Private Sub fetion_SDK_ReceiveMessage(ByVal sender As Object, ByVal fe As [Event].SDK_ReceiveMessageEventArgs) Handles fetion.SDK_ReceiveMessage
        received = fe
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GroupBox_Main.Visible = False
        GroupBox_Login.Visible = True
        GroupBox_Login.Location = New Point(150, 120)
    End Sub

    Private Sub Btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Login.Click

        ' Credentials must be filled in before the Login call below, which takes no arguments of
        ' its own.
        fetion.AccountManager.FillUserIdAndPassword(Txt_User.Text, Txt_Password.Text, False)

        Label_LoginPrompt.Text = "正在登陆……"
        System.Threading.Thread.Sleep(500)
        Dim sign As Boolean = fetion.AccountManager.Login
        System.Threading.Thread.Sleep(500)
        If sign = True Then
            Label_LoginPrompt.Text = "已经登陆成功"
            ' Stays disabled until Button_LogoOff_Click turns it back on, which blocks a second
            ' login while signed in.
            Btn_Login.Enabled = False

            System.Threading.Thread.Sleep(2000)
            GroupBox_Login.Visible = False
            GroupBox_Main.Visible = True
        Else
            Label_LoginPrompt.Text = "登陆失败！"
        End If

    End Sub

    Private Sub Button_LogoOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_LogoOff.Click
        fetion.AccountManager.LoginOrLogout()
        ' Clearing received stops Button1_Click from showing a message from the previous session.
        received = Nothing
        GroupBox_Main.Visible = False
        GroupBox_Login.Visible = True
        Btn_Login.Enabled = True
    End Sub

    Private Sub Button_ReadFriend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReadFriend.Click
        ' Held as Object, so Count, indexing and the DisplayName, Uri and PersonalInfo members are
        ' resolved late, at run time.
        Dim fetionall As Object = fetion.ContactControl.getAllContactList()
        System.Threading.Thread.Sleep(1000)
        Dim rowIndex As Short
        ' Clearing first means repeated clicks rebuild the list instead of appending duplicates.
        Grid_FriendList.Rows.Clear()
        ' With an empty list this runs 0 To -1, so no rows are added.
        For rowIndex = 0 To fetionall.Count - 1
            Grid_FriendList.Rows.Add()
            ' Columns are name, Id and mobile number; Grid_FriendList_CellContentClick reads
            ' column 1 back as the recipient.
            Grid_FriendList.Rows.Item(rowIndex).Cells(0).Value = fetionall(rowIndex).DisplayName
            Grid_FriendList.Rows.Item(rowIndex).Cells(1).Value = fetionall(rowIndex).Uri.Id
            Grid_FriendList.Rows.Item(rowIndex).Cells(2).Value = fetionall(rowIndex).PersonalInfo.MobileNo


        Next
    End Sub

    Private Sub Btn_SendIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SendIM.Click
        Dim ReturnCode As Short
        If RadioButton_IM.Checked = True Then
            ReturnCode = fetion.ContactControl.SendIM.SendIM(Txt_SendID.Text, Txt_SendContent.Text)
        Else
            ReturnCode = fetion.ContactControl.SendSMS.SendSMS(Txt_SendID.Text, Txt_SendContent.Text)
        End If

        Btn_SendIM.Enabled = False
        System.Threading.Thread.Sleep(1000)
        ' A return code of 0 counts as failure and any other value as success, for both IM and
        ' SMS.
        If ReturnCode = 0 Then
            Label_SendOkOrNOt.Text = "对不住，发送失败！"
            Label_SendOkOrNOt.ForeColor = Color.Red
        Else
            Label_SendOkOrNOt.Text = "恭喜你，成功发送！"
            Label_SendOkOrNOt.ForeColor = Color.Green
        End If
        Btn_SendIM.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RaiseEvent SDK_ReceiveMessage(sender, received)
        ' When received is Nothing, reading Message raises an error, and this makes the MsgBox be
        ' skipped instead of throwing.
        On Error Resume Next
        MsgBox(received.Message)
    End Sub
    Private Sub Grid_FriendList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid_FriendList.CellContentClick
        ' Takes the Id from the current row, whichever cell was clicked, and makes it the send
        ' target.
        Txt_SendID.Text = CStr(Grid_FriendList.CurrentRow.Cells(1).Value)
    End Sub

End Class
