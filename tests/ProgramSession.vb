' Starts the program the way its start path does, behind the licence check: the settings through
' LoadParamInfor (as frmSplashScreen), then the administrator's login through frmLogin, then the
' hotel parameters and the menu (as frmMain); opens a job's root form as frmMain's menu opens it,
' inside the program's main window. Message boxes that the program shows are answered and their
' text kept in Messages.
Imports System.Collections.Generic

Public Module ProgramSession
    Public Const AdminUser As String = "admin"
    Public Const AdminPassword As String = "admin"
    Public ReadOnly Messages As New List(Of String)
    Public MessageAnswer As DialogResult = DialogResult.OK
    Private m_frmMain As frmMain
    Private WithEvents m_tmrAnswer As Timer

    Public Sub Start()
        If m_frmMain IsNot Nothing Then Exit Sub
        m_tmrAnswer = New Timer With {.Interval = 100, .Enabled = True}
        main_ParamList.LoadParamInfor()
        main_LastDBLinkTime = Now.AddHours(-1)
        Assert.True(Login(AdminUser, AdminPassword), "login: " & String.Join(" | ", Messages))
        main_ParamList.GetTRConfigFromDB(Trim(main_ParamList.m_strCurrentChainNo))
        ' the program's main window (the default instance, as My.Application's MainForm), shown
        ' without its Load: that is the licence check and the login, which the tests begin behind
        m_frmMain = HotelRoomT6.My.MyProject.Forms.frmMain
        Dim objLoad = GetType(frmMain).GetMethod("frmMain_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        GetType(Form).GetEvent("Load").RemoveEventHandler(m_frmMain, [Delegate].CreateDelegate(GetType(EventHandler), m_frmMain, objLoad))
        main_Form = m_frmMain
        GetType(frmMain).GetMethod("CreateMainMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_frmMain, Nothing)
        m_frmMain.Show()
        Pump()
    End Sub

    ''' <summary>Fills frmLogin as a person does and presses its OK button.</summary>
    Public Function Login(ByVal strUser As String, ByVal strPassword As String) As Boolean
        Dim frm As New frmLogin
        frm.Show()
        Messages.Clear()
        Pump(Function() frm.ComboBox2.Enabled OrElse Messages.Count > 0)
        frm.ComboBox2.Text = strUser
        frm.TextBox1.Text = strPassword
        frm.ButtonX1.PerformClick()
        Pump()
        Login = frm.m_blnUpdateFlag
        frm.Dispose()
    End Function

    Public Function OpenFromMenu(ByVal objType As Type, Optional ByVal blnDialog As Boolean = False) As Form
        Start()
        OpenFromMenu = m_frmMain.OpenRootForm(objType, blnDialog)
        Pump()
    End Function

    ''' <summary>Runs the message loop until the condition holds (or for a short while).</summary>
    Public Sub Pump(Optional ByVal objUntil As Func(Of Boolean) = Nothing, Optional ByVal intMaxMs As Integer = 5000)
        Dim datEnd As Date = Now.AddMilliseconds(If(objUntil Is Nothing, 300, intMaxMs))
        Do While Now < datEnd
            Application.DoEvents()
            If objUntil IsNot Nothing AndAlso objUntil() Then Exit Do
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub m_tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_tmrAnswer.Tick
        For Each frm As Form In Application.OpenForms
            If frm.Modal AndAlso frm.GetType().Name.Contains("MessageBox") Then
                Dim objField = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim strText As String = If(objField Is Nothing, "", CStr(objField.GetValue(frm)))
                Messages.Add(frm.Text & ": " & strText.Trim())
                frm.DialogResult = MessageAnswer
                frm.Close()
                Exit For
            End If
        Next
    End Sub
End Module
