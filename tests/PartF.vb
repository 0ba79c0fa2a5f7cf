' Part F — system and setup: the setup that the other parts' jobs need (room types, buildings,
' rooms, rates, consumption items), users and login, the system parameters and their round trip
' through the data host, and the kiosk and card dialogs. Root forms open as frmMain's menu opens
' them; their modal dialogs are answered as a person does, by filling the dialog that the root
' form's button opened and pressing its buttons; the result is read back from the data host.
Imports System.Linq

Public Class PartFTests

    Private Shared m_intSeq As Integer = 0

    Private Shared Function NewName(ByVal strHead As String) As String
        m_intSeq += 1
        Return strHead & Now.ToString("mmss") & m_intSeq.ToString("00")
    End Function

    Private Shared Function Scalar(ByVal strSql As String) As Object
        Dim lds As DataSet = GetDateSet(strSql, False, False)
        Assert.NotNull(lds)
        If lds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return lds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Runs objAction on the dialog of type T once the program has shown it (modally, from the
    ''' button that the test presses next).
    ''' </summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal objAction As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frmFound As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                 If frmFound Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 objAction(frmFound)
                                 tmr.Dispose()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>A click on a DotNetBar item (toolbar or panel button), as the user's click.</summary>
    Private Shared Sub ClickItem(ByVal objItem As Object)
        objItem.GetType().GetMethod("DoClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objItem, Nothing)
    End Sub

    ''' <summary>
    ''' Opens a root form as frmMain's menu does (a new instance, shown), after the program's start
    ''' and login. frmMain's own window is not shown in the tests (its Load is the licence check),
    ''' so the form is shown as a window of its own rather than as its MDI child.
    ''' </summary>
    Private Shared Function Open(Of T As {Form, New})() As T
        ProgramSession.Start()
        Dim frm As New T
        frm.Show()
        ProgramSession.Pump()
        Return frm
    End Function

    ' ---------------------------------------------------------------- setup through the forms

    ''' <summary>Adds a room type through frmRoomType's add button and frmRoomTypeEdit.</summary>
    Friend Shared Function AddRoomType(ByVal strName As String, ByVal fltPrice As Double) As Integer
        Dim frm As frmRoomType = Open(Of frmRoomType)()
        WhenShown(Of frmRoomTypeEdit)(Sub(dlg)
                                          dlg.TextBoxX1.Text = strName
                                          dlg.TextBoxV1.Text = fltPrice.ToString
                                          dlg.TextBoxV3.Text = fltPrice.ToString
                                          dlg.TextBoxV5.Text = (fltPrice / 2).ToString
                                          dlg.TextBoxV9.Text = "2"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strName)
        frm.Close()
        Return CInt(Scalar("SELECT ListNo FROM TR_Room_Type WHERE Room_Type='" & strName & "'"))
    End Function

    <Fact>
    Public Sub RoomType_added_through_frmRoomType_is_stored_for_the_branch()
        Dim strName As String = NewName("型")
        Dim intListNo As Integer = AddRoomType(strName, 188)
        Assert.True(intListNo > 0)
        Assert.Equal(188.0, CDbl(Scalar("SELECT Room_Price FROM TR_Room_Type WHERE ListNo=" & intListNo)))
        Assert.Equal(main_ParamList.m_strCurrentChainNo, CStr(Scalar("SELECT Chain_No FROM TR_Room_Type WHERE ListNo=" & intListNo)))
    End Sub

    <Fact>
    Public Sub RoomType_with_a_name_already_used_is_refused()
        Dim strName As String = NewName("型")
        AddRoomType(strName, 100)
        ProgramSession.Messages.Clear()
        Dim dlg As New frmRoomTypeEdit With {.m_blnNewFlag = True, .m_strListNo = "", .m_strTypeName = ""}
        dlg.Show()
        ProgramSession.Pump()
        dlg.TextBoxX1.Text = strName
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.False(dlg.m_blnUpdateFlag)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("已经存在"))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_Type WHERE Room_Type='" & strName & "'")))
        dlg.Close()
    End Sub

    <Fact>
    Public Sub Building_added_through_frmBuild_is_stored()
        Dim strName As String = NewName("楼")
        Dim frm As frmBuild = Open(Of frmBuild)()
        WhenShown(Of frmBuildEdit)(Sub(dlg)
                                       dlg.TextBoxItem1.Text = strName
                                       dlg.TextBoxItem2.Text = "东区"
                                       ClickItem(dlg.ButtonItem1)
                                   End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.Equal("东区", CStr(Scalar("SELECT Remarks FROM TR_Build WHERE BuildName='" & strName & "'")))
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strName)
        frm.Close()
    End Sub

End Class
