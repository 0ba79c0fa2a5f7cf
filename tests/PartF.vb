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
        ' A dialog that the action left open (its save refused) is closed after a while, so that
        ' the test goes on to its checks instead of waiting on it.
        Dim tmrEnd As New Timer With {.Interval = 4000}
        AddHandler tmrEnd.Tick, Sub()
                                    tmrEnd.Stop()
                                    tmr.Stop()
                                    For Each frmOpen As T In Application.OpenForms.OfType(Of T)().ToList()
                                        frmOpen.Close()
                                    Next
                                    tmrEnd.Dispose()
                                End Sub
        tmrEnd.Start()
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
        ProgramSession.Pump(Function() frm.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = strName))
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strName)
        frm.Close()
        Return CInt(Scalar("SELECT ListNo FROM TR_Room_Type WHERE Room_Type='" & strName & "'"))
    End Function

    ''' <summary>Adds a building through frmBuild's add button and frmBuildEdit.</summary>
    Friend Shared Function AddBuilding(ByVal strName As String) As Integer
        Dim frm As frmBuild = Open(Of frmBuild)()
        WhenShown(Of frmBuildEdit)(Sub(dlg)
                                       dlg.TextBoxItem1.Text = strName
                                       dlg.TextBoxItem2.Text = "东区"
                                       ClickItem(dlg.ButtonItem1)
                                   End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strName)
        frm.Close()
        Return CInt(Scalar("SELECT ListNo FROM TR_Build WHERE BuildName='" & strName & "'"))
    End Function

    ''' <summary>
    ''' Adds rooms through frmRoomInfromAdd: floors intFloor1..intFloor2, rooms 1..intRooms on each
    ''' (room number = floor + two-digit room), of the given building and room type.
    ''' </summary>
    Friend Shared Sub AddRooms(ByVal strBuild As String, ByVal strType As String, ByVal strPrefix As String, ByVal intFloor1 As Integer, ByVal intFloor2 As Integer, ByVal intRooms As Integer)
        Dim frm As frmRoomInfromAdd = Open(Of frmRoomInfromAdd)()
        frm.ComboBox1.Text = frm.ComboBox1.Items.Cast(Of Object)().Select(Function(o) CStr(o)).First(Function(t) t.EndsWith("|" & strBuild))
        frm.ComboBox2.Text = frm.ComboBox2.Items.Cast(Of Object)().Select(Function(o) CStr(o)).First(Function(t) t.EndsWith("|" & strType))
        frm.TextBox1.Text = strPrefix
        frm.TextBox2.Text = intFloor1.ToString
        frm.TextBox3.Text = intFloor2.ToString
        frm.TextBox4.Text = "1"
        frm.TextBox5.Text = "1"
        frm.TextBox6.Text = intRooms.ToString
        frm.TextBox7.Text = "2"
        frm.ButtonX1.PerformClick()
        Assert.Equal((intFloor2 - intFloor1 + 1) * intRooms, frm.ListView1.Items.Count)
        frm.ButtonX3.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag)
        frm.Close()
    End Sub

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
    Public Sub Building_and_rooms_added_through_the_setup_forms_are_stored()
        Dim strType As String = NewName("型")
        Dim intType As Integer = AddRoomType(strType, 220)
        Dim strBuild As String = NewName("楼")
        Dim intBuild As Integer = AddBuilding(strBuild)
        Assert.Equal("东区", CStr(Scalar("SELECT Remarks FROM TR_Build WHERE ListNo=" & intBuild)))
        Dim strPrefix As String = "F" & (m_intSeq Mod 10).ToString & Now.ToString("ss")
        AddRooms(strBuild, strType, strPrefix, 1, 2, 3)
        Dim lds As DataSet = GetDateSet("SELECT Room_No,Room_Floor,Room_State,TypeListNo,BuildListNo FROM TR_Room_Inform WHERE Room_No LIKE '" & strPrefix & "%' ORDER BY Room_No", False, False)
        Assert.Equal(6, lds.Tables(0).Rows.Count)
        Assert.Equal(strPrefix & "101", CStr(lds.Tables(0).Rows(0)("Room_No")))
        Assert.Equal(strPrefix & "203", CStr(lds.Tables(0).Rows(5)("Room_No")))
        Assert.Equal(2, CInt(lds.Tables(0).Rows(5)("Room_Floor")))
        Assert.All(lds.Tables(0).Rows.Cast(Of DataRow)(), Sub(r)
                                                             Assert.Equal(intType, CInt(r("TypeListNo")))
                                                             Assert.Equal(intBuild, CInt(r("BuildListNo")))
                                                             Assert.Equal(0, CInt(r("Room_State")))
                                                         End Sub)
        ' The same numbers a second time are skipped: the rooms stay six.
        AddRooms(strBuild, strType, strPrefix, 1, 2, 3)
        Assert.Equal(6L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_Inform WHERE Room_No LIKE '" & strPrefix & "%'")))
    End Sub

    <Fact>
    Public Sub Rate_added_through_frmRoomRateList_is_stored_for_its_room_type()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 300)
        Dim strRate As String = NewName("R")
        Dim frm As frmRoomRateList = Open(Of frmRoomRateList)()
        WhenShown(Of frmRoomRateEdit)(Sub(dlg)
                                          For i As Integer = 0 To dlg.ComboTree1.Nodes.Count - 1
                                              If dlg.ComboTree1.Nodes(i).Cells(0).Text = strType Then dlg.ComboTree1.SelectedIndex = i
                                          Next
                                          dlg.TextBox1.Text = strRate
                                          dlg.TextBox2.Text = "协议价"
                                          dlg.TextBox3.Text = "258"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        frm.Close()
        Assert.Equal(258.0, CDbl(Scalar("SELECT RatePrice FROM TR_Room_Rate_List WHERE RateName='" & strRate & "' AND Room_Type='" & strType & "'")))
    End Sub

    <Fact>
    Public Sub Item_type_and_item_added_through_frmItemList_are_stored()
        Dim strType As String = NewName("类")
        Dim strItem As String = NewName("可乐")
        Dim frm As frmItemList = Open(Of frmItemList)()
        WhenShown(Of frmItemTypeEdit)(Sub(dlg)
                                          dlg.TextBox1.Text = strType
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Dim intType As Integer = CInt(Scalar("SELECT ListNo FROM TR_Item_Type WHERE Item_Type='" & strType & "'"))
        Dim objRow As ListViewItem = frm.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strType)
        objRow.Selected = True
        WhenShown(Of frmItemListEdit)(Sub(dlg)
                                          dlg.TextBoxX1.Text = strItem.Substring(2)
                                          dlg.TextBoxX2.Text = strItem
                                          dlg.ComboBoxEx2.Text = "瓶"
                                          dlg.TextBoxX6.Text = "5.5"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonT1.PerformClick()
        ProgramSession.Pump()
        frm.Close()
        Assert.Equal(5.5, CDbl(Scalar("SELECT Item_Price FROM TR_Item_List WHERE Item_Name='" & strItem & "' AND TypeListNo=" & intType)))
    End Sub

    ' ---------------------------------------------------------------- parameters

    <Fact>
    Public Sub LoadParamInfor_reads_the_workstation_values_from_the_settings_file()
        ProgramSession.Start()
        Dim strFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim strKeep As String = IO.File.ReadAllText(strFile)
        Try
            Dim objDoc As New Xml.XmlDocument
            objDoc.Load(strFile)
            Dim objSettings As Xml.XmlNode = objDoc.SelectSingleNode("//appSettings")
            For Each objPair In {({"strLocalChainName", "测试分店"}), ({"strUserDefUserName", "前台甲"}), ({"intVIPCardType", "4"}), ({"intDataSourceType", "1"})}
                Dim objOld As Xml.XmlNode = objSettings.SelectSingleNode("add[@key='" & objPair(0) & "']")
                If objOld IsNot Nothing Then objSettings.RemoveChild(objOld)
                Dim objAdd As Xml.XmlElement = objDoc.CreateElement("add")
                objAdd.SetAttribute("key", objPair(0))
                objAdd.SetAttribute("value", objPair(1))
                objSettings.AppendChild(objAdd)
            Next
            objDoc.Save(strFile)
            main_ParamList.LoadParamInfor()
            Assert.Equal("测试分店", main_ParamList.m_strLocalChainName)
            Assert.Equal("前台甲", main_ParamList.m_strUserDefUserName)
            Assert.Equal(4, main_ParamList.m_intVIPCardType)
            Assert.Equal(1, main_ParamList.m_intDataSourceType)
            Assert.Equal(Environment.MachineName, main_ParamList.m_strComputerName)
        Finally
            IO.File.WriteAllText(strFile, strKeep)
            main_ParamList.LoadParamInfor()
        End Try
    End Sub

    <Fact>
    Public Sub Config_saved_in_frmConfig_is_read_back_by_GetTRConfigFromDB()
        Dim frm As frmConfig = Open(Of frmConfig)()
        Dim blnNew As Boolean = Not frm.CheckBoxA1.Checked
        frm.CheckBoxA1.Checked = blnNew
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.Equal(If(blnNew, "1", "0"), CStr(Scalar("SELECT Item_Value FROM TR_Config WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND Item_Name='钟点房启用自动计费'")))
        main_ParamList.m_blnTimeRoomAutoFlag = Not blnNew
        Assert.True(main_ParamList.GetTRConfigFromDB(main_ParamList.m_strCurrentChainNo))
        Assert.Equal(blnNew, main_ParamList.m_blnTimeRoomAutoFlag)
        If Not frm.IsDisposed Then frm.Close()
    End Sub

    ' ---------------------------------------------------------------- card, kiosk, app dialogs

    <Fact>
    Public Sub UserCard_takes_the_number_the_reader_types_and_refuses_an_empty_swipe()
        ProgramSession.Start()
        Dim dlg As New frmUserCard
        dlg.Show()
        ProgramSession.Pump()
        dlg.ButtonX1.PerformClick()
        Assert.False(dlg.m_blnUpdateFlag)
        Assert.True(dlg.Visible)
        dlg.TextBoxX1.Text = "A1B2C3D4"
        dlg.ButtonX1.PerformClick()
        Assert.True(dlg.m_blnUpdateFlag)
        Assert.Equal("A1B2C3D4", dlg.m_strUserCardRom)
    End Sub

    <Fact>
    Public Sub SelfPswd_lets_the_kiosk_close_only_with_the_user_password()
        ProgramSession.Start()
        ProgramSession.Messages.Clear()
        Dim dlg As New frmSelfPswd
        dlg.Show()
        ProgramSession.Pump()
        dlg.TextBoxX1.Text = "wrong"
        dlg.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.False(dlg.m_blnUpdateFlag)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("密码错误"))
        dlg.TextBoxX1.Text = ProgramSession.AdminPassword
        dlg.ButtonX1.PerformClick()
        Assert.True(dlg.m_blnUpdateFlag)
    End Sub

    <Fact>
    Public Sub ChainAppSetC_saves_the_room_type_picture_for_the_app()
        Dim strType As String = NewName("型")
        Dim intType As Integer = AddRoomType(strType, 150)
        Dim dlg As New frmChainAppSetC With {.m_strChainNo = main_ParamList.m_strCurrentChainNo, .m_strChainName = "本店", .m_strListNo = intType.ToString}
        dlg.Show()
        ProgramSession.Pump()
        Assert.Equal(strType, dlg.TextBoxX2.Text)
        dlg.TextBoxX3.Text = "room_it's.png"
        dlg.TextBoxX4.Text = "安静"
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(dlg.m_blnUpdateFlag)
        Assert.Equal("room_it's.png", CStr(Scalar("SELECT Room_Img FROM TR_Room_Type WHERE ListNo=" & intType)))
    End Sub

End Class
