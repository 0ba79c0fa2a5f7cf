' System and setup: the setup that the other test classes' jobs need (room types, buildings,
' rooms, rates, consumption items), users and login, the system parameters and their round trip
' through the data host, and the kiosk and card dialogs. Root forms open as frmMain's menu opens
' them; their modal dialogs are answered as a person does, by filling the dialog that the root
' form's button opened and pressing its buttons; the result is read back from the data host.
Imports System.Linq

''' <summary>
''' xUnit builds a new SetupTests object for each fact, so nothing kept on an instance survives from
''' one fact to the next. The facts share only three things: the Shared counter m_intSeq,
''' main_ParamList, and the rows left in the data host. Names and room numbers are therefore made
''' unique for each fact with NewName or time-based prefixes instead of being removed afterwards.
''' The queries below filter by those unique names so that rows left by earlier facts or earlier
''' runs are not read.
''' </summary>
Public Class SetupTests

    ''' <summary>Each test begins behind the program's start and login, whichever test ran first.</summary>
    Public Sub New()
        ' Open and many facts call Start again themselves, so every fact depends on it being
        ' repeatable. A second or third call has to leave the running session and its
        ' administrator login as they were.
        ProgramSession.Start()
    End Sub

    ''' <summary>
    ''' Shared, so it counts across every fact of the run rather than per instance. NewName
    ''' increments it. The card facts also bump it by hand after taking its last digit for a room
    ''' number, so the next prefix built from it differs.
    ''' </summary>
    Private Shared m_intSeq As Integer = 0

    ''' <summary>
    ''' Builds a name that is unlikely to clash with earlier facts or runs: the head, then the
    ''' current minutes and seconds, then the counter in at least two digits. For example, the third
    ''' call at 10:34:56 with head 型 gives 型345603. The counter keeps two calls in the same second
    ''' apart. Past 99 it simply grows to three digits rather than wrapping.
    ''' </summary>
    Private Shared Function NewName(ByVal strHead As String) As String
        m_intSeq += 1
        Return strHead & Now.ToString("mmss") & m_intSeq.ToString("00")
    End Function

    ''' <summary>
    ''' Runs a query and returns the first column of the first row, or Nothing when no row comes
    ''' back. Callers convert the result with CInt, CLng, CDbl, CDate or CStr. A missing row
    ''' therefore becomes 0 in the numeric conversions (AddRoomType then returns 0, which the room
    ''' type fact's positive check catches). With CStr it becomes Nothing, which is not equal to an
    ''' expected empty string.
    ''' </summary>
    Private Shared Function Scalar(ByVal strSql As String) As Object
        Dim lds As DataSet = GetDateSet(strSql, False, False)
        ' Asserting here makes a query that returns no data set fail at the query itself, rather
        ' than as a null reference on Tables one line later.
        Assert.NotNull(lds)
        If lds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return lds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Runs objAction on the dialog of type T once the program has shown it (modally, from the
    ''' button that the test presses next).
    ''' </summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal objAction As Action(Of T), Optional ByVal intMaxMs As Integer = 4000)
        ' Both timers are Windows Forms timers, whose Tick runs on the UI thread through the
        ' message loop. A modal ShowDialog runs its own nested loop, so this tick keeps firing
        ' while the button the test presses next is blocked inside the dialog. That is how the
        ' action reaches a dialog the test cannot otherwise get at. WhenShown therefore returns at
        ' once, and it must be called before the press that opens the dialog, never after.
        Dim tmr As New Timer With {.Interval = 50}
        Dim frmFound As T = Nothing
        Dim blnDone As Boolean = False
        ' The deadline counts from this call, not from the moment the dialog appears. Waiting for
        ' the dialog and running the action must both finish within intMaxMs. Callers whose
        ' dialogs load data or open further dialogs pass 8000 to 30000 ms instead of the default
        ' 4000.
        Dim tmrEnd As New Timer With {.Interval = intMaxMs}
        AddHandler tmr.Tick, Sub()
                                 ' Only a visible form counts. A form of type T that exists but
                                 ' has not been shown yet, or has been hidden, is not taken. When
                                 ' several are visible, the first one in OpenForms order is used.
                                 frmFound = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                 If frmFound Is Nothing Then Exit Sub
                                 ' Stopped before the action runs. The action usually presses
                                 ' buttons that open further modal dialogs, and their nested loops
                                 ' would keep ticking this timer and run the action a second time
                                 ' on the same form.
                                 tmr.Stop()
                                 objAction(frmFound)
                                 ' Disposed only after the action returns, because the action's
                                 ' own nested dialogs (each with its own WhenShown) may keep it
                                 ' running for a long time.
                                 tmr.Dispose()
                                 blnDone = True
                                 ' the action has finished with its dialog: nothing is left to close
                                 If frmFound.IsDisposed OrElse Not frmFound.Visible Then
                                     tmrEnd.Stop()
                                     tmrEnd.Dispose()
                                 End If
                             End Sub
        ' Polling starts and the method returns. Each call's timers and state live only in its own
        ' closures, so several WhenShown calls for different dialog types can be pending at once.
        ' AddGroupAndUser and the kiosk facts rely on this, registering the inner dialog's handler
        ' from inside the outer dialog's handler.
        tmr.Start()
        ' A dialog that the action left open (its save refused) is closed after a while, so that
        ' the test goes on to its checks instead of waiting on it; only this call's dialog, so that
        ' a later test's dialog of the same type stays open.
        AddHandler tmrEnd.Tick, Sub()
                                    ' Deadline reached. Both timers stop, so a dialog of type T
                                    ' that some later call shows is never acted on by this one.
                                    tmrEnd.Stop()
                                    tmr.Stop()
                                    ' The dialog was found, but the action left it open, for
                                    ' example after a save that showed a refusal and kept the
                                    ' dialog up. Closing it ends its modal loop, so the blocked
                                    ' button press returns and the test goes on to its asserts.
                                    If frmFound IsNot Nothing Then
                                        If Not frmFound.IsDisposed Then frmFound.Close()
                                    ElseIf Not blnDone Then
                                        ' No visible T was found in time, so every form of type T
                                        ' still open is closed, visible or not. ToList copies the
                                        ' collection first, because closing a form removes it from
                                        ' OpenForms while the loop runs.
                                        For Each frmOpen As T In Application.OpenForms.OfType(Of T)().ToList()
                                            frmOpen.Close()
                                        Next
                                    End If
                                    tmrEnd.Dispose()
                                End Sub
        tmrEnd.Start()
    End Sub

    ''' <summary>A click on a DotNetBar item (toolbar or panel button), as the user's click.</summary>
    Private Shared Sub ClickItem(ByVal objItem As Object)
        ' DoClick is looked up by reflection as a non-public instance method and invoked with no
        ' arguments. It therefore works only on item types that have such a method. For any other
        ' object, GetMethod returns Nothing and the Invoke call fails with a null reference. The
        ' DotNetBar toolbar and panel items throughout are clicked this way, while ordinary
        ' buttons use PerformClick.
        objItem.GetType().GetMethod("DoClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objItem, Nothing)
    End Sub

    ''' <summary>
    ''' Opens a root form as frmMain's menu does (a new instance, shown), after the program's start
    ''' and login. frmMain's own window is not shown in the tests (its Load is the licence check),
    ''' so the form is shown as a window of its own rather than as its MDI child.
    ''' </summary>
    Private Shared Function Open(Of T As {Form, New})() As T
        ' Start comes first, so a root form opened at the very beginning of a fact still finds the
        ' login done and main_ParamList filled in.
        ProgramSession.Start()
        Dim frm As New T
        ' Shown modelessly, so Show returns at once and the caller drives the form's controls
        ' directly. Only the dialogs that its buttons open need WhenShown. The caller owns the
        ' returned form and must close it.
        frm.Show()
        ' Pumping lets the form's Load and any messages it posted run before the caller reads its
        ' lists or types into its fields.
        ProgramSession.Pump()
        Return frm
    End Function

    ' ---------------------------------------------------------------- setup through the forms

    ''' <summary>Adds a room type through frmRoomType's add button and frmRoomTypeEdit.</summary>
    Friend Shared Function AddRoomType(ByVal strName As String, ByVal fltPrice As Double) As Integer
        ' Opens a fresh frmRoomType and registers the answer for its edit dialog. It then presses
        ' add, which blocks until the dialog closes, waits for the name to appear in the list, and
        ' reads the new row's ListNo by name. Callers pass names from NewName, so the lookup by
        ' name finds only this row.
        Dim frm As frmRoomType = Open(Of frmRoomType)()
        ' Registered before the add button's press, which opens frmRoomTypeEdit modally. The
        ' handler runs inside that dialog's loop: it fills the prices, the value 2, and presses
        ' save.
        WhenShown(Of frmRoomTypeEdit)(Sub(dlg)
                                          dlg.TextBoxX1.Text = strName
                                          dlg.TextBoxV1.Text = fltPrice.ToString
                                          dlg.TextBoxV3.Text = fltPrice.ToString
                                          dlg.TextBoxV4.Text = fltPrice.ToString ' the small-hours price (a walk-in between the night-audit time and 凌晨房住房结算时间 gets it)
                                          ' Half the given price, for example 188 gives 94 (the
                                          ' same pair the night audit fact types by hand).
                                          ' ToString follows the current culture's number format.
                                          dlg.TextBoxV5.Text = (fltPrice / 2).ToString
                                          dlg.TextBoxV9.Text = "2"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonX1.PerformClick()
        ' The list is filled again after the dialog closes, so the pump waits until the new name
        ' is in it. The Assert.Contains that follows then fails with the list's content if the
        ' wait ran out.
        ProgramSession.Pump(Function() frm.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = strName))
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strName)
        frm.Close()
        ' Read after the form is closed. A missing row makes Scalar return Nothing, and CInt turns
        ' that into 0.
        Return CInt(Scalar("SELECT ListNo FROM TR_Room_Type WHERE Room_Type='" & strName & "'"))
    End Function

    ''' <summary>Adds a building through frmBuild's add button and frmBuildEdit.</summary>
    Friend Shared Function AddBuilding(ByVal strName As String) As Integer
        ' Same pattern as AddRoomType: register the edit dialog's answer, press add, check the
        ' list, close, and read the ListNo by the unique name. The remark 东区 is typed into the
        ' second box, and the building fact checks it later in Remarks.
        Dim frm As frmBuild = Open(Of frmBuild)()
        WhenShown(Of frmBuildEdit)(Sub(dlg)
                                       dlg.TextBoxItem1.Text = strName
                                       dlg.TextBoxItem2.Text = "东区"
                                       ' The dialog's save is a DotNetBar item rather than a
                                       ' button, so it is clicked through ClickItem.
                                       ClickItem(dlg.ButtonItem1)
                                   End Sub)
        frm.ButtonX1.PerformClick()
        ' Unlike AddRoomType, there is no condition to wait for. The list has to show the name
        ' once the dialog's save and one pump have run, otherwise the next assert fails.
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
        ' Each combo entry is a number and a name joined by a bar, so the entry ending in the bar
        ' and the given name is chosen. First throws if the building or type is not offered at
        ' all. The fact then ends with an exception rather than with rooms of the wrong type.
        frm.ComboBox1.Text = frm.ComboBox1.Items.Cast(Of Object)().Select(Function(o) CStr(o)).First(Function(t) t.EndsWith("|" & strBuild))
        frm.ComboBox2.Text = frm.ComboBox2.Items.Cast(Of Object)().Select(Function(o) CStr(o)).First(Function(t) t.EndsWith("|" & strType))
        frm.TextBox1.Text = strPrefix
        frm.TextBox2.Text = intFloor1.ToString
        frm.TextBox3.Text = intFloor2.ToString
        frm.TextBox4.Text = "1"
        frm.TextBox5.Text = "1"
        frm.TextBox6.Text = intRooms.ToString
        frm.TextBox7.Text = "2"
        ' This button only builds the preview of room numbers; nothing is stored yet. The count
        ' check that follows is floors times rooms per floor. For example, floors 1 to 2 with 3
        ' rooms give (2 − 1 + 1) × 3 = 6 numbers, prefix101 to prefix103 and prefix201 to
        ' prefix203.
        frm.ButtonX1.PerformClick()
        Assert.Equal((intFloor2 - intFloor1 + 1) * intRooms, frm.ListView1.Items.Count)
        ' The second button stores the previewed rooms. m_blnUpdateFlag is asserted true even when
        ' every number already exists: the building fact calls AddRooms twice with the same
        ' numbers, and the second call still passes this assert while the room count stays at six.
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
        ' The price typed as 188 comes back as the double 188.0. The row's Chain_No must be the
        ' logged-in session's branch, main_ParamList.m_strCurrentChainNo.
        Assert.Equal(188.0, CDbl(Scalar("SELECT Room_Price FROM TR_Room_Type WHERE ListNo=" & intListNo)))
        Assert.Equal(main_ParamList.m_strCurrentChainNo, CStr(Scalar("SELECT Chain_No FROM TR_Room_Type WHERE ListNo=" & intListNo)))
    End Sub

    <Fact>
    Public Sub RoomType_with_a_name_already_used_is_refused()
        Dim strName As String = NewName("型")
        AddRoomType(strName, 100)
        ' The session's collected messages are cleared, so the Contains below sees only the
        ' refusal from this save.
        ProgramSession.Messages.Clear()
        ' The second edit dialog is created and shown directly, set up as for a new entry (new
        ' flag on, empty list number and type name). Its save therefore runs the path for new
        ' types with a name that already exists.
        Dim dlg As New frmRoomTypeEdit With {.m_blnNewFlag = True, .m_strListNo = "", .m_strTypeName = ""}
        dlg.Show()
        ProgramSession.Pump()
        dlg.TextBoxX1.Text = strName
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        ' A refused save keeps m_blnUpdateFlag false and leaves a message containing 已经存在. The
        ' count of rows with that name must stay at 1, showing that no second row was written.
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
        ' The prefix is F, the last digit of the counter and the current seconds. For example,
        ' counter 14 at second 07 gives F407, so the rooms are found by LIKE 'F407%'.
        Dim strPrefix As String = "F" & (m_intSeq Mod 10).ToString & Now.ToString("ss")
        ' Floors 1 to 2 with three rooms on each: six rooms, prefix101 to prefix203.
        AddRooms(strBuild, strType, strPrefix, 1, 2, 3)
        Dim lds As DataSet = GetDateSet("SELECT Room_No,Room_Floor,Room_State,TypeListNo,BuildListNo FROM TR_Room_Inform WHERE Room_No LIKE '" & strPrefix & "%' ORDER BY Room_No", False, False)
        Assert.Equal(6, lds.Tables(0).Rows.Count)
        ' Ordered by Room_No, the first row is floor 1 room 01 and the sixth is floor 2 room 03,
        ' whose Room_Floor is 2.
        Assert.Equal(strPrefix & "101", CStr(lds.Tables(0).Rows(0)("Room_No")))
        Assert.Equal(strPrefix & "203", CStr(lds.Tables(0).Rows(5)("Room_No")))
        Assert.Equal(2, CInt(lds.Tables(0).Rows(5)("Room_Floor")))
        ' Every new room must carry the ListNo of the type and of the building created above. Its
        ' Room_State is 0, the state batch-added rooms start in.
        Assert.All(lds.Tables(0).Rows.Cast(Of DataRow)(), Sub(r)
                                                             Assert.Equal(intType, CInt(r("TypeListNo")))
                                                             Assert.Equal(intBuild, CInt(r("BuildListNo")))
                                                             Assert.Equal(0, CInt(r("Room_State")))
                                                         End Sub)
        ' The same numbers a second time are skipped: the rooms stay six.
        AddRooms(strBuild, strType, strPrefix, 1, 2, 3)
        ' The repeated batch must not add rows: still six, even though AddRooms asserted the
        ' save's update flag as true on the second call too.
        Assert.Equal(6L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_Inform WHERE Room_No LIKE '" & strPrefix & "%'")))
    End Sub

    <Fact>
    Public Sub Rate_added_through_frmRoomRateList_is_stored_for_its_room_type()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 300)
        Dim strRate As String = NewName("R")
        Dim frm As frmRoomRateList = Open(Of frmRoomRateList)()
        WhenShown(Of frmRoomRateEdit)(Sub(dlg)
                                          ' The tree combo lists the room types. The loop selects
                                          ' the node whose first cell is the new type. If none
                                          ' matches, SelectedIndex is left as it was and the rate
                                          ' goes to whatever type was selected, so the query by
                                          ' type at the end would find nothing.
                                          For i As Integer = 0 To dlg.ComboTree1.Nodes.Count - 1
                                              If dlg.ComboTree1.Nodes(i).Cells(0).Text = strType Then dlg.ComboTree1.SelectedIndex = i
                                          Next
                                          ' TextBox1 takes the rate name and TextBox3 its price;
                                          ' the final query reads them back as RateName and
                                          ' RatePrice.
                                          dlg.TextBox1.Text = strRate
                                          dlg.TextBox2.Text = "协议价"
                                          dlg.TextBox3.Text = "258"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        ' Opens frmRoomRateEdit modally. The registered handler saves it, and the press returns
        ' once the dialog has closed.
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        frm.Close()
        ' Looked up by rate name and room type together, so a rate of the same name under another
        ' type is not taken.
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
        ' The item type is added first. Its ListNo is then read by name so that the item's
        ' TypeListNo can be checked against it.
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Dim intType As Integer = CInt(Scalar("SELECT ListNo FROM TR_Item_Type WHERE Item_Type='" & strType & "'"))
        ' Selecting the type in ListView2 before pressing the item add button makes the editor
        ' create the item under that type, which the final query checks through TypeListNo.
        Dim objRow As ListViewItem = frm.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strType)
        objRow.Selected = True
        WhenShown(Of frmItemListEdit)(Sub(dlg)
                                          ' TextBoxX1 takes the item number: the name without its
                                          ' first two characters, for example 可乐345607 gives
                                          ' 345607. The spell-code fact reads this same box back
                                          ' as Item_No.
                                          dlg.TextBoxX1.Text = strItem.Substring(2)
                                          dlg.TextBoxX2.Text = strItem
                                          dlg.ComboBoxEx2.Text = "瓶"
                                          dlg.TextBoxX6.Text = "5.5"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonT1.PerformClick()
        ProgramSession.Pump()
        frm.Close()
        ' The price 5.5 must be stored on the item of that name and under the new type's ListNo.
        Assert.Equal(5.5, CDbl(Scalar("SELECT Item_Price FROM TR_Item_List WHERE Item_Name='" & strItem & "' AND TypeListNo=" & intType)))
    End Sub

    <Fact>
    Public Sub Item_saved_through_frmItemList_is_found_by_its_initials_in_the_item_picker()
        Dim strType As String = NewName("类")
        ' Minutes, seconds and milliseconds, for example 3456123 at 34 minutes 56.123 seconds. Two
        ' facts run within the same second still get different tags.
        Dim strTag As String = Now.ToString("mmssfff")
        Dim frm As frmItemList = Open(Of frmItemList)()
        ' the spell-code table beside the program (HotelRoomT6.exe's folder: the tests' start path is
        ' the runner's), loaded as frmMain's Load does after the login
        Dim strAppPath As String = main_ParamList.m_strAppPath
        ' m_strAppPath belongs to the whole session, so it points at the program's folder only
        ' while StartGBConv loads its table. The Finally puts it back even when the assert fails.
        main_ParamList.m_strAppPath = IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        Try
            Assert.True(StartGBConv())
        Finally
            main_ParamList.m_strAppPath = strAppPath
        End Try
        WhenShown(Of frmItemTypeEdit)(Sub(dlg)
                                          dlg.TextBox1.Text = strType
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        ' The new type is selected, so the item's editor saves the item under it.
        frm.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strType).Selected = True
        WhenShown(Of frmItemListEdit)(Sub(dlg)
                                          dlg.TextBoxX1.Text = "P" & strTag
                                          ' The name is four Chinese characters followed by the
                                          ' tag. The assertion below expects Item_Spell to be the
                                          ' characters' initials ZJML followed by the tag's digits
                                          ' unchanged.
                                          dlg.TextBoxX2.Text = "枕巾鳗鲡" & strTag
                                          dlg.ComboBoxEx2.Text = "条"
                                          dlg.TextBoxX6.Text = "15"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonT1.PerformClick()
        ProgramSession.Pump()
        frm.Close()
        ' Read back by the item number, P plus the tag, typed into TextBoxX1.
        Assert.Equal("ZJML" & strTag, CStr(Scalar("SELECT Item_Spell FROM TR_Item_List WHERE Item_No='P" & strTag & "'")))
        ' the charge's item picker (frmConsumeList) finds it by the initials typed
        Dim frmSel As New frmConsumeList
        ' The flag is set before Show, so it is already in place while the picker loads.
        frmSel.m_blnIsMoreFlag = False
        frmSel.Show()
        ProgramSession.Pump()
        frmSel.TextBoxX1.Text = "ZJML" & strTag
        ' Searches by the spell code. The joined list must equal exactly the one name, so a second
        ' match fails the assert as surely as no match does.
        frmSel.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Dim strFound As String = String.Join(",", frmSel.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        frmSel.Close()
        Assert.Equal("枕巾鳗鲡" & strTag, strFound)
    End Sub

    ' ---------------------------------------------------------------- users, groups, rights, login

    ''' <summary>
    ''' Adds a user group through frmLoginUser (opened from the menu, as a dialog) and its add-group
    ''' button (frmLoginGroupAdd), then a user of that group through its add-user button
    ''' (frmLoginUserAdd); the user's password starts empty, as the program stores a new user.
    ''' </summary>
    Friend Shared Sub AddGroupAndUser(ByVal strGroup As String, ByVal strUserNo As String, ByVal strUserName As String)
        ' Results are carried out of the nested handlers in these two flags and asserted after
        ' OpenFromMenu returns. The checks therefore run on the fact's own call stack rather than
        ' inside the dialog's message loop.
        Dim blnGroupShown As Boolean = False, blnUserShown As Boolean = False
        ' frmLoginUser is opened modally from the menu below, so all the work in it happens inside
        ' this handler: first the group add, then the user add, then the button that ends the
        ' dialog.
        WhenShown(Of frmLoginUser)(Sub(frm)
                                       ' Registered inside the outer handler, just before the
                                       ' button that opens the group dialog. Its timer ticks
                                       ' inside frmLoginUser's loop.
                                       WhenShown(Of frmLoginGroupAdd)(Sub(dlg)
                                                                          dlg.TextBox2.Text = strGroup
                                                                          dlg.Button1.PerformClick()
                                                                      End Sub)
                                       frm.ButtonX1.PerformClick()
                                       ' The tree's first root holds the groups as its children.
                                       ' The new group must be there once the add dialog has
                                       ' closed.
                                       blnGroupShown = frm.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().Any(Function(n) n.Text = strGroup)
                                       WhenShown(Of frmLoginUserAdd)(Sub(dlg)
                                                                         ' The group is matched by its exact text. IndexOf
                                                                         ' gives -1 for a missing group, which clears the
                                                                         ' combo's selection.
                                                                         dlg.ComboBox1.SelectedIndex = dlg.ComboBox1.Items.IndexOf(strGroup)
                                                                         dlg.TextBox2.Text = strUserNo
                                                                         dlg.TextBox1.Text = strUserName
                                                                         dlg.Button1.PerformClick()
                                                                     End Sub)
                                       frm.ButtonX4.PerformClick()
                                       ' Users are listed under their group's node as number|name,
                                       ' for example u345607|员工u345607 for the call made by the
                                       ' rights fact. First throws if the group's node is missing.
                                       blnUserShown = frm.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = strGroup).Nodes.Cast(Of TreeNode)().Any(Function(n) n.Text = strUserNo & "|" & strUserName)
                                       ' Ends frmLoginUser, so OpenFromMenu returns. If it stayed
                                       ' open, the 20000 ms deadline of this WhenShown would close
                                       ' it.
                                       frm.ButtonX7.PerformClick()
                                   End Sub, 20000)
        ' The True argument opens the form as the menu opens its dialogs, blocking until it
        ' closes. That is why all the work is done in the handler registered above.
        ProgramSession.OpenFromMenu(GetType(frmLoginUser), True)
        Assert.True(blnGroupShown, "group listed: " & String.Join(" | ", ProgramSession.Messages))
        Assert.True(blnUserShown, "user listed: " & String.Join(" | ", ProgramSession.Messages))
    End Sub

    ''' <summary>The administrator logs in again, as the session began.</summary>
    Private Shared Sub BackToAdmin()
        ' The session's Login sets main_ParamList's user fields, which GetUserLimits and later
        ' facts read. Every fact that logs in as another user therefore calls this in a Finally.
        Assert.True(ProgramSession.Login(ProgramSession.AdminUser, ProgramSession.AdminPassword))
    End Sub

    <Fact>
    Public Sub New_user_in_a_new_group_logs_in_with_the_rights_set_in_frmLoginLimit()
        ProgramSession.Start()
        Dim strGroup As String = NewName("组")
        Dim strUser As String = NewName("u")
        AddGroupAndUser(strGroup, strUser, "员工" & strUser)
        ' The group number is read by its unique name. Its Chain_No must then be the session's
        ' branch.
        Dim intGroup As Integer = CInt(Scalar("SELECT Group_No FROM User_Group WHERE Group_Name='" & strGroup & "'"))
        Assert.Equal(main_ParamList.m_strCurrentChainNo, CStr(Scalar("SELECT Chain_No FROM User_Group WHERE Group_No=" & intGroup)))
        ' The group's rights, as frmLoginLimit shows them for the group: all off at first; the
        ' group-add right is ticked and saved.
        Dim intTicked As Integer = -1
        ' Inside frmLoginLimit, the handler waits first for the group combo and then for the
        ' rights tree, since both fill after the form appears. It counts the ticked rights before
        ' changing anything, ticks men_bar324, saves with ButtonX2 and ends the dialog with
        ' ButtonX3.
        WhenShown(Of frmLoginLimit)(Sub(dlg)
                                        ProgramSession.Pump(Function() dlg.ComboBox1.Items.Contains(strGroup))
                                        dlg.ComboBox1.SelectedIndex = dlg.ComboBox1.Items.IndexOf(strGroup)
                                        ProgramSession.Pump(Function() dlg.TreeView1.Nodes.Count > 0 AndAlso dlg.TreeView1.Nodes(0).Nodes.Count > 0)
                                        Dim lstNodes As List(Of TreeNode) = dlg.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().ToList()
                                        intTicked = lstNodes.Where(Function(n) n.Checked).Count()
                                        ' Rights are found by the module name kept in each node's
                                        ' Tag. First throws if men_bar324 is not in the tree.
                                        lstNodes.First(Function(n) CStr(n.Tag) = "men_bar324").Checked = True
                                        dlg.ButtonX2.PerformClick()
                                        dlg.ButtonX3.PerformClick()
                                    End Sub, 20000)
        ProgramSession.OpenFromMenu(GetType(frmLoginLimit), True)
        Assert.Equal(0, intTicked)
        ' Group_No is compared as text here. Use_Flag 1 shows that the ticked right was stored for
        ' the new group.
        Assert.Equal(1L, CLng(Scalar("SELECT Use_Flag FROM Sys_Group_Quanxian WHERE Group_No='" & intGroup & "' AND Modul_Name='men_bar324'")))
        Try
            ' The new user's password is empty, as AddGroupAndUser leaves it. The session's
            ' messages become the failure text if the login is refused.
            Assert.True(ProgramSession.Login(strUser, ""), String.Join(" | ", ProgramSession.Messages))
            Assert.Equal(strUser, main_ParamList.m_strUserNo)
            Assert.Equal(intGroup.ToString, main_ParamList.m_strUsrGroupNo)
            ' Only the one ticked right is granted: men_bar324 yes, men_bar325 and men_bar99 no.
            Assert.True(GetUserLimits("men_bar324"))
            Assert.False(GetUserLimits("men_bar325"))
            Assert.False(GetUserLimits("men_bar99"))
        Finally
            BackToAdmin()
        End Try
        ' Once BackToAdmin has run, men_bar325 is granted again, so the rights follow whichever
        ' user is logged in.
        Assert.True(GetUserLimits("men_bar325"))
    End Sub

    <Fact>
    Public Sub New_groups_rights_show_their_captions_in_frmLoginLimit()
        ProgramSession.Start()
        Dim strGroup As String = NewName("组")
        AddGroupAndUser(strGroup, NewName("c"), "员工")
        Dim lstCaptions As New List(Of String)
        WhenShown(Of frmLoginLimit)(Sub(dlg)
                                        ProgramSession.Pump(Function() dlg.ComboBox1.Items.Contains(strGroup))
                                        dlg.ComboBox1.SelectedIndex = dlg.ComboBox1.Items.IndexOf(strGroup)
                                        ProgramSession.Pump(Function() dlg.TreeView1.Nodes.Count > 0 AndAlso dlg.TreeView1.Nodes(0).Nodes.Count > 0)
                                        ' Each right is recorded as Tag=Text, so a right shown
                                        ' with an empty caption appears as an entry ending in =,
                                        ' which the second assert rules out.
                                        lstCaptions = dlg.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) CStr(n.Tag) & "=" & n.Text).ToList()
                                        dlg.ButtonX3.PerformClick()
                                    End Sub, 20000)
        ProgramSession.OpenFromMenu(GetType(frmLoginLimit), True)
        ' as the administrators' group has them (its rights rows carry the module's name as caption)
        Assert.Contains("men_bar324=men_bar324", lstCaptions)
        Assert.DoesNotContain(lstCaptions, Function(s) s.EndsWith("="))
    End Sub

    <Fact>
    Public Sub Login_locks_the_account_after_more_than_five_wrong_passwords()
        ProgramSession.Start()
        Dim strUser As String = NewName("k")
        AddGroupAndUser(NewName("组"), strUser, "锁" & strUser)
        ProgramSession.Messages.Clear()
        ' Six wrong passwords in one login window, as a person retrying.
        Dim frm As New frmLogin
        frm.Show()
        ' The login form enables its user box only when it is ready; text typed before that could
        ' be lost.
        ProgramSession.Pump(Function() frm.ComboBox2.Enabled)
        ' Six tries, each typing the user and a different wrong password, with a pump after each
        ' press so the form can show its message.
        For i As Integer = 1 To 6
            frm.ComboBox2.Text = strUser
            frm.TextBox1.Text = "wrong" & i
            frm.ButtonX1.PerformClick()
            ProgramSession.Pump()
        Next
        Assert.False(frm.m_blnUpdateFlag)
        ' The messages must include one containing 还有 3 次机会 and one containing 该账户已锁定, so the
        ' remaining tries are counted down on the way and the lock comes within the six tries.
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("还有 3 次机会"))
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("该账户已锁定"))
        frm.Dispose()
        Try
            ' The right password is refused now: the account is locked for a day.
            Assert.False(ProgramSession.Login(strUser, ""))
            Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("账户已锁定"))
        Finally
            ' The refused login may have left a different user in main_ParamList, so the
            ' administrator logs in again only when needed.
            If main_ParamList.m_strUserNo <> ProgramSession.AdminUser Then BackToAdmin()
        End Try
        ' The lock time has to lie more than 23 hours ahead. For example, a lock set at 10:00 must
        ' end after 09:00 the next day.
        Assert.True(CDate(Scalar("SELECT LockTime FROM User_QuanXian WHERE Use_No='" & strUser & "'")) > Now.AddHours(23))
    End Sub

    <Fact>
    Public Sub Password_changed_twice_in_one_session_in_frmLoginPswd()
        ProgramSession.Start()
        Dim strUser As String = NewName("p")
        AddGroupAndUser(NewName("组"), strUser, "密" & strUser)
        Try
            Assert.True(ProgramSession.Login(strUser, ""))
            ' Two changes in one login: from the empty starting password to pw1, then from pw1 to
            ' Pass4567. The second change must accept, as the old password, the one the first
            ' change set.
            For Each objPair In {({"", "pw1"}), ({"pw1", "Pass4567"})}
                Dim strOld As String = objPair(0), strNew As String = objPair(1)
                ProgramSession.Messages.Clear()
                ' The dialog is opened modally from the menu below. The handler types the old
                ' password, the new one and its confirmation, then clicks the DotNetBar save item.
                WhenShown(Of frmLoginPswd)(Sub(dlg)
                                               dlg.TextBoxItem2.Text = strOld
                                               dlg.TextBoxItem3.Text = strNew
                                               dlg.TextBoxItem4.Text = strNew
                                               ClickItem(dlg.ButtonItem1)
                                           End Sub)
                ProgramSession.OpenFromMenu(GetType(frmLoginPswd), True)
                Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("已成功更改密码"))
                ' The stored value must equal the program's own CipherString of the new password,
                ' not the plain text.
                Assert.Equal(CipherString(strNew), CStr(Scalar("SELECT User_Password FROM User_QuanXian WHERE Use_No='" & strUser & "'")))
            Next
            ' Afterwards the intermediate password is refused and the last one is accepted.
            Assert.False(ProgramSession.Login(strUser, "pw1"))
            Assert.True(ProgramSession.Login(strUser, "Pass4567"))
        Finally
            BackToAdmin()
        End Try
    End Sub

    <Fact>
    Public Sub Login_settings_button_saves_the_branch_and_data_host_port_for_the_next_start_and_cancel_keeps_the_file()
        ' frmLogin's settings button loads AppConfigLib.dll by file name from the current folder: the
        ' program's own, as when it starts from there. The settings go to the process's config file
        ' (in the tests HotelRoomT6.Tests.dll.config), whose bytes are put back afterwards.
        ProgramSession.Start()
        ' The settings go into the running process's configuration file. Its bytes are kept and
        ' written back in the Finally whatever happens.
        Dim strFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim bytOld() As Byte = IO.File.ReadAllBytes(strFile)
        Dim strCurDir As String = Environment.CurrentDirectory
        Dim strChainNo As String = NewName("S")
        Dim strSaved As String = ""
        Dim frm As New frmLogin
        Try
            ' The current folder is process-wide, so it is changed only for the settings button
            ' and restored in the Finally.
            Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(frmLogin).Assembly.Location)
            frm.Show()
            ProgramSession.Pump(Function() frm.ComboBox2.Enabled)
            ' The first pass saves the branch and port 8799. The second types different values (an
            ' X in front, port 8798) and cancels. After the loop, the file text must still equal
            ' the text taken after the first pass, so the cancel wrote nothing.
            For Each blnSave As Boolean In {True, False}
                Dim blnShown As Boolean = False
                Dim tmr As New Timer With {.Interval = 50}
                AddHandler tmr.Tick, Sub()
                                         ' The connection dialog is found by its Name, and its
                                         ' boxes and buttons by their control names, not by type.
                                         ' A missing control makes Controls(...) return Nothing,
                                         ' and the line using it fails.
                                         Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "frmConnectSet" AndAlso f.Visible)
                                         If dlg Is Nothing Then Exit Sub
                                         tmr.Stop()
                                         blnShown = True
                                         dlg.Controls("TextBoxChainNo").Text = If(blnSave, strChainNo, "X" & strChainNo)
                                         dlg.Controls("TextBoxPort").Text = If(blnSave, "8799", "8798")
                                         CType(dlg.Controls(If(blnSave, "ButtonSave", "ButtonCancel")), Button).PerformClick()
                                     End Sub
                tmr.Start()
                ' Blocks while the connection dialog is modal. The timer's tick fills it and
                ' presses save or cancel, after which the timer is disposed.
                frm.ButtonX3.PerformClick()
                tmr.Dispose()
                ' blnShown proves that the dialog appeared. Without it, a press that opened
                ' nothing would still pass the file comparison.
                Assert.True(blnShown)
                If blnSave Then strSaved = IO.File.ReadAllText(strFile)
            Next
            Assert.Equal(strSaved, IO.File.ReadAllText(strFile))
            ' the next start, in a new application domain on that config file: the branch that
            ' LoadParamInfor reads and the data host that the web-service client is made for
            Dim objDomain As AppDomain = AppDomain.CreateDomain("next start", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = strFile})
            ' DoCallBack runs the Shared method inside the new domain. Its result comes back as a
            ' string through that domain's data slot.
            objDomain.DoCallBack(AddressOf ReadSettingsAtStart)
            ' Expects the saved branch and port, for example S345607|8799, and neither the
            ' cancelled X value nor 8798.
            Assert.Equal(strChainNo & "|8799", CStr(objDomain.GetData("settings")))
            ' Unloaded before the Finally writes the old bytes back.
            AppDomain.Unload(objDomain)
        Finally
            frm.Dispose()
            Environment.CurrentDirectory = strCurDir
            IO.File.WriteAllBytes(strFile, bytOld)
        End Try
    End Sub

    Private Shared Sub ReadSettingsAtStart()
        Dim objParam As New clsParamList
        ' A fresh parameter object, so the branch comes only from the new domain's configuration
        ' file.
        objParam.LoadParamInfor()
        ' The SOAP client made without arguments takes its endpoint from the configuration, so its
        ' port shows the data host port that was saved.
        AppDomain.CurrentDomain.SetData("settings", objParam.m_strLocalChainNo & "|" & New ZennoLio.ZennoLioSoapClient().Endpoint.Address.Uri.Port)
    End Sub

    ' ---------------------------------------------------------------- night audit

    Private Shared Function CallMember(ByVal objTarget As Object, ByVal strName As String, ByVal ParamArray objArgs() As Object) As Object
        ' Finds an instance method by name only, public or not, and invokes it with the given
        ' arguments. Event handlers called this way run directly with the given sender, whatever
        ' the state of the control they belong to. A missing name makes GetMethod return Nothing
        ' and the call fails. An overloaded name makes GetMethod throw an ambiguous-match
        ' exception.
        Return objTarget.GetType().GetMethod(strName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(objTarget, objArgs)
    End Function

    ''' <summary>A walk-in guest in the room through the program's check-in (mdlPublic.ShowCheckInEdit).</summary>
    Friend Shared Function WalkIn(ByVal strRoom As String, ByVal strName As String, ByVal dblPrice As Double) As Boolean
        ' ShowCheckInEdit below opens the check-in dialog modally. The handler waits until the
        ' dialog's room label names the room, then fills the guest's name, a phone number and the
        ' value 2.
        WhenShown(Of frmCheckInEdit)(Sub(f)
                                         ProgramSession.Pump(Function() f.LabelR1.Text.Contains(strRoom))
                                         f.TextBoxM1.Text = strName
                                         f.TextBoxM4.Text = "13900000000"
                                         f.TextBox1.Text = "2"
                                         ' the room type's price, where the form has not put it in
                                         If Val(f.TextBox2.Text) = 0 Then f.TextBox2.Text = dblPrice.ToString
                                         ' The save handler is called directly. Afterwards the
                                         ' dialog is closed only if the save did not close it
                                         ' already, so even a refused save lets ShowCheckInEdit
                                         ' return.
                                         CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                                         ProgramSession.Pump()
                                         If Not f.IsDisposed Then f.Close()
                                     End Sub, 15000)
        ' The result is ShowCheckInEdit's own Boolean. Callers assert it with the session's
        ' messages as the failure text.
        Return ShowCheckInEdit("", "", strRoom, True, "", False)
    End Function

    <Fact>
    Public Sub Night_audit_posts_the_room_charge_of_the_day_and_moves_the_hotel_date_on()
        ProgramSession.Start()
        Dim strChain As String = main_ParamList.m_strCurrentChainNo
        Dim strType As String = NewName("型")
        ' the room type through its edit dialog, as frmRoomType's add button opens it
        Dim dlgType As New frmRoomTypeEdit With {.m_blnNewFlag = True, .m_strListNo = "", .m_strTypeName = ""}
        dlgType.Show()
        ProgramSession.Pump()
        dlgType.TextBoxX1.Text = strType
        dlgType.TextBoxV1.Text = "188"
        dlgType.TextBoxV3.Text = "188"
        dlgType.TextBoxV5.Text = "94"
        dlgType.TextBoxV9.Text = "2"
        dlgType.Button1.PerformClick()
        ProgramSession.Pump()
        ' The session's messages become the failure text if the save was refused.
        Assert.True(dlgType.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        If Not dlgType.IsDisposed Then dlgType.Close()
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        ' The room number is N, the minutes and seconds, then 101, for example N3456101. AddRooms
        ' gets the part before the last three digits (N3456) with floor 1 and one room, which
        ' yields exactly N3456101.
        Dim strRoom As String = "N" & Now.ToString("mmss") & "101"
        AddRooms(strBuild, strType, strRoom.Substring(0, strRoom.Length - 3), 1, 1, 1)
        Assert.True(WalkIn(strRoom, "夜审客", 188), String.Join(" | ", ProgramSession.Messages))
        Dim lds As DataSet = GetDateSet("SELECT ListNo,RoomPrice,Order_No FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'", False, False)
        ' Exactly one stay line for the room. Its ListNo, price and order are used by the later
        ' checks.
        Assert.Equal(1, lds.Tables(0).Rows.Count)
        Dim intLine As Integer = CInt(lds.Tables(0).Rows(0)("ListNo"))
        Dim dblPrice As Double = CDbl(lds.Tables(0).Rows(0)("RoomPrice"))
        Assert.Equal(188.0, dblPrice)
        ' The day to close is yesterday and the guest came in then; the audit runs after midnight.
        Dim strDay As String = Now.AddDays(-1).ToString("yyyy-MM-dd")
        ' The stay is moved to yesterday at 14:00, and the stored procedure resets the hotel date
        ' to yesterday. There is then an open day to close, and this guest was in the room during
        ' it.
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & strDay & " 14:00:00' WHERE ListNo=" & intLine, True, False, False))
        Assert.True(RunCommSql("EXECUTE TR_ReSetHotelDate '" & strChain & "','" & strDay & "'", True, False, False))
        ' The audit's questions are answered Yes. The Finally puts back OK, the default answer the
        ' other facts expect.
        ProgramSession.MessageAnswer = DialogResult.Yes
        Dim frm As frmNightCheck = Nothing
        Try
            frm = CType(ProgramSession.OpenFromMenu(GetType(frmNightCheck)), frmNightCheck)
            ' Before the audit, the form shows yesterday and its audit button is enabled. After
            ' it, the button is disabled and the date shown is today.
            Assert.Equal(strDay, frm.DateTimeA1.Value.ToString("yyyy-MM-dd"))
            Assert.True(frm.ButtonA1.Enabled, "audit button")
            CallMember(frm, "ButtonA1_Click", frm.ButtonA1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.False(frm.ButtonA1.Enabled)
            Assert.Equal(Now.ToString("yyyy-MM-dd"), frm.DateTimeA1.Value.ToString("yyyy-MM-dd"))
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
            If frm IsNot Nothing Then frm.Close()
        End Try
        ' one room charge of the day, at the stay's price; on the stay's order, as other tests' orders
        ' carry made-up charges on line 1, which may be this stay's line number
        Dim ldsCharge As DataSet = GetDateSet("SELECT Item_Value,Remarks FROM TR_Consume_List WHERE BListNo=" & intLine & " AND Order_No='" & CStr(lds.Tables(0).Rows(0)("Order_No")) & "' AND Item_Name='房费'", False, False)
        ' Exactly one 房费 row for the stay line on its own order: its value is the stay's price,
        ' and its Remarks end with the closed day.
        Assert.Equal(1, ldsCharge.Tables(0).Rows.Count)
        Assert.Equal(dblPrice, CDbl(ldsCharge.Tables(0).Rows(0)("Item_Value")))
        Assert.EndsWith(strDay, CStr(ldsCharge.Tables(0).Rows(0)("Remarks")))
        ' the hotel date moved on, and the day's in-house rows were saved for the reports
        Assert.Equal(Now.ToString("yyyy-MM-dd"), CDate(Scalar("SELECT SystemDate FROM TR_Night_Date WHERE Chain_No='" & strChain & "'")).ToString("yyyy-MM-dd"))
        ' The report rows are matched by LIKE on the day's text at the start of HotelDate, for the
        ' same stay line.
        Assert.Equal(dblPrice, CDbl(Scalar("SELECT TJ_RoomVal FROM TR_Rephoteldaylist WHERE BListNo=" & intLine & " AND HotelDate LIKE '" & strDay & "%'")))
        Assert.Equal(dblPrice, CDbl(Scalar("SELECT SumValue FROM TR_RepNightSitedList WHERE BListNo=" & intLine & " AND HotelDate LIKE '" & strDay & "%'")))
    End Sub

    ' ---------------------------------------------------------------- workstations, approvals, codes

    <Fact>
    Public Sub WorkPCList_lists_the_request_and_PCRegistCode_refuses_a_wrong_number()
        ProgramSession.Start()
        ' A unique remark for the request. The request itself is keyed by this workstation's
        ' serial number from main_ParamList.
        Dim strRemark As String = NewName("申请")
        ' this workstation's request, sent from the registration dialog's apply button
        Dim dlgApply As New frmPCRegistCode
        dlgApply.Show()
        ProgramSession.Pump()
        dlgApply.TextBox3.Text = strRemark
        ' The apply button's question is answered Yes, and OK is put back in the Finally.
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            CallMember(dlgApply, "Button3_Click", dlgApply.Button3, EventArgs.Empty)
            ProgramSession.Pump()
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        If Not dlgApply.IsDisposed Then dlgApply.Close()
        ' Trimmed before use. The row must exist with an empty code: a missing row makes Scalar
        ' return Nothing, and CStr of Nothing is not the empty string.
        Dim strPCNo As String = Trim(main_ParamList.m_strLockPCSerialNo)
        Assert.Equal("", CStr(Scalar("SELECT PCSerialCode FROM TR_WorkPC_List WHERE PCSerialNo='" & strPCNo & "'")))
        ' listed, unauthorised; its authorise button opens the registration dialog, which refuses a
        ' number of the wrong length and a made-up number of the right length
        Dim frm As frmWorkPCList = CType(ProgramSession.OpenFromMenu(GetType(frmWorkPCList)), frmWorkPCList)
        frm.TextBoxX1.Text = strPCNo
        ' The list is filtered by the serial number typed into TextBoxX1. Column 1 holds the
        ' number and column 2 the code, which is still empty.
        CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
        ProgramSession.Pump()
        Dim objRow As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text.Trim = strPCNo)
        Assert.Equal("", objRow.SubItems(2).Text.Trim)
        objRow.Selected = True
        ProgramSession.Messages.Clear()
        Dim blnRefused As Boolean = True
        ' Two tries in one dialog. Five digits fail the length check, and sixty sevens have the
        ' right length but are refused as a wrong number. Refused means the flag stayed false and
        ' the dialog is still visible, so the handler closes the dialog itself.
        WhenShown(Of frmPCRegistCode)(Sub(dlg)
                                          dlg.TextBox2.Text = "12345"
                                          dlg.Button1.PerformClick()
                                          dlg.TextBox2.Text = New String("7"c, 60)
                                          dlg.Button1.PerformClick()
                                          blnRefused = Not dlg.m_blnUpdateFlag AndAlso dlg.Visible
                                          dlg.Close()
                                      End Sub)
        ' The authorise handler opens the registration dialog for the selected row.
        CallMember(frm, "ButtonX4_Click", frm.ButtonX4, EventArgs.Empty)
        ProgramSession.Pump()
        frm.Close()
        Assert.True(blnRefused)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("长度不满足"))
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("注册号错误"))
        ' Neither try stored a code for the workstation.
        Assert.Equal("", CStr(Scalar("SELECT PCSerialCode FROM TR_WorkPC_List WHERE PCSerialNo='" & strPCNo & "'")))
    End Sub

    <Fact>
    Public Sub BasicType_adds_a_code_of_the_selected_kind_for_the_branch()
        Dim strName As String = NewName("源")
        Dim blnListed As Boolean = False
        ' the menu opens the codes window as a dialog
        WhenShown(Of frmBasicType)(Sub(frm)
                                       ' The code kinds are DotNetBar items in ItemPanel1.
                                       ' OnItemClicked is the panel's own non-public method,
                                       ' invoked with the chosen item so that kind is selected
                                       ' before the add.
                                       Dim objKind As DevComponents.DotNetBar.BaseItem = frm.ItemPanel1.Items.Cast(Of DevComponents.DotNetBar.BaseItem)().First(Function(i) i.Text = "客源类型")
                                       CallMember(frm.ItemPanel1, "OnItemClicked", objKind)
                                       WhenShown(Of frmBasicTypeEdit)(Sub(dlg)
                                                                          dlg.TextBoxX3.Text = strName
                                                                          dlg.TextBoxX4.Text = "网络"
                                                                          dlg.Button1.PerformClick()
                                                                      End Sub)
                                       ' The DotNetBar add item opens frmBasicTypeEdit modally,
                                       ' where the handler registered just above answers it.
                                       ClickItem(frm.ButtonItem1)
                                       blnListed = frm.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = strName)
                                       frm.Close()
                                   End Sub)
        ProgramSession.OpenFromMenu(GetType(frmBasicType), True)
        Assert.True(blnListed)
        ' Stored under the kind 客源类型, with the name, the text 网络 and the session's branch.
        Assert.Equal("网络", CStr(Scalar("SELECT Item_Text FROM TR_Basic_Item WHERE Item_Type='客源类型' AND Item_Name='" & strName & "' AND Chain_No='" & main_ParamList.m_strCurrentChainNo & "'")))
    End Sub

    <Fact>
    Public Sub BasicType_and_RoomRateList_open_listing_their_first_category()
        ' a rate line of a rate code that sorts first
        Dim strType As String = NewName("型")
        AddRoomType(strType, 210)
        ' 00 in front of the name makes this rate code sort before the others.
        Dim strRate As String = "00" & NewName("码")
        Dim frmSet As frmRoomRateList = Open(Of frmRoomRateList)()
        ' AddRateLine needs the rate list open. The list is closed right after the line is added.
        AddRateLine(frmSet, strType, strRate, 190)
        frmSet.Close()
        ' a code added before any kind is clicked (it goes to the first kind, checked at Load), and
        ' the rate code added under the kind clicked
        Dim strCode As String = NewName("源")
        WhenShown(Of frmBasicType)(Sub(frm)
                                       For Each strName As String In {strCode, strRate}
                                           ' A per-pass copy of the name for the handler below.
                                           Dim strNew As String = strName
                                           ' The 房价代码 kind is clicked only for the rate code. The
                                           ' first code goes to whichever kind is selected when
                                           ' the form has loaded.
                                           If strNew = strRate Then ClickItem(frm.ItemPanel1.Items.Cast(Of DevComponents.DotNetBar.BaseItem)().First(Function(i) i.Text = "房价代码"))
                                           WhenShown(Of frmBasicTypeEdit)(Sub(dlg)
                                                                              dlg.TextBoxX3.Text = strNew
                                                                              dlg.TextBoxX4.Text = "网络"
                                                                              dlg.Button1.PerformClick()
                                                                          End Sub)
                                           ClickItem(frm.ButtonItem1)
                                       Next
                                       frm.Close()
                                   End Sub)
        ProgramSession.OpenFromMenu(GetType(frmBasicType), True)
        Dim lstCodes As New List(Of String)
        ' A second opening of the window records what it lists without any click: the codes of the
        ' first kind, which must include the code added before any kind was clicked.
        WhenShown(Of frmBasicType)(Sub(frm)
                                       lstCodes.AddRange(frm.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                                       frm.Close()
                                   End Sub)
        ProgramSession.OpenFromMenu(GetType(frmBasicType), True)
        ' the rate list opens on its rate codes' tab, the first code checked
        Dim frmRate As frmRoomRateList = CType(ProgramSession.OpenFromMenu(GetType(frmRoomRateList)), frmRoomRateList)
        ' The rate list must show the line of the code that sorts first, with the type in column
        ' 1.
        Dim blnRate As Boolean = frmRate.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = strRate AndAlso i.SubItems(1).Text = strType)
        frmRate.Close()
        ' Each code was stored under its own kind.
        Assert.Equal("客源类型", CStr(Scalar("SELECT Item_Type FROM TR_Basic_Item WHERE Item_Name='" & strCode & "'")))
        Assert.Equal("房价代码", CStr(Scalar("SELECT Item_Type FROM TR_Basic_Item WHERE Item_Name='" & strRate & "'")))
        Assert.Contains(strCode, lstCodes)
        Assert.True(blnRate)
    End Sub

    <Fact>
    Public Sub CheckItem_price_request_is_listed_under_its_type_approved_and_the_waiting_desk_sees_it()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 200)
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        ' The room number is S, the minutes and seconds, the counter's last digit, then 101. The
        ' prefix without 101 goes to AddRooms for a single room.
        Dim strRoom As String = "S" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString & "101"
        AddRooms(strBuild, strType, strRoom.Substring(0, strRoom.Length - 3), 1, 1, 1)
        Assert.True(WalkIn(strRoom, "审核客", 200), String.Join(" | ", ProgramSession.Messages))
        ' a lower price asked for from the rate dialog, for a guest who came in today: it opens the
        ' request, then the desk's waiting dialog (closed here, opened again below)
        Dim dlgPrice As New frmRoomPriceSet With {.m_strBListNo = CStr(Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'")), .m_blnIsBookFlag = False, .m_strRoomType = strType}
        dlgPrice.Show()
        ProgramSession.Pump()
        ' A price of 150 against the type's 200. The save then opens the request dialog and after
        ' it the waiting dialog, so both are registered before the press.
        dlgPrice.TextBox2.Text = "150"
        WhenShown(Of frmCheckItemNew)(Sub(dlg)
                                          dlg.TextBox1.Text = "熟客"
                                          dlg.ButtonX2.PerformClick()
                                      End Sub)
        ' The waiting dialog is closed at once. The approval is checked later with a new waiting
        ' dialog.
        WhenShown(Of frmCheckItemSend)(Sub(dlg) dlg.Close(), 8000)
        dlgPrice.ButtonX1.PerformClick()
        ProgramSession.Pump()
        ' a second request at once, by the same user: the desk waits on its own (the newer) number
        Dim strSecond As String = ""
        WhenShown(Of frmCheckItemNew)(Sub(dlg)
                                          dlg.TextBox1.Text = "再议"
                                          dlg.ButtonX2.PerformClick()
                                      End Sub)
        WhenShown(Of frmCheckItemSend)(Sub(dlg)
                                           ' Records which request number the waiting dialog
                                           ' holds.
                                           strSecond = dlg.m_strCListNo
                                           dlg.Close()
                                       End Sub, 8000)
        dlgPrice.ButtonX1.PerformClick()
        ProgramSession.Pump()
        dlgPrice.Close()
        ' The second request's row ends with 再议. The waiting dialog's number must be that row's
        ' number, not the first request's.
        Assert.Equal(CStr(Scalar("SELECT ListNo FROM TR_CheckItem_List WHERE ItemText LIKE '%房号:" & strRoom & "%再议'")), strSecond)
        Dim strCheck As String = CStr(Scalar("SELECT ListNo FROM TR_CheckItem_List WHERE ItemText LIKE '%房号:" & strRoom & "%熟客'"))
        ' made in the last minute of the day, which the list's default end bound takes in
        Assert.True(RunCommSql("UPDATE TR_CheckItem_List SET TradeTime='" & Today.ToString("yyyy-MM-dd") & " 23:59:30' WHERE ListNo=" & strCheck, True, False, False))
        ' the supervisor finds it in the approvals list under its type, and approves it
        Dim frm As frmCheckItemList = CType(ProgramSession.OpenFromMenu(GetType(frmCheckItemList)), frmCheckItemList)
        ' The list is filtered by the request type and searched. Each row's Tag holds the
        ' request's ListNo, and column 2 shows its type.
        frm.ComboBox2.Text = "更改房价当天"
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Dim itm As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = strCheck)
        Assert.Equal("更改房价当天", itm.SubItems(2).Text)
        itm.Selected = True
        ' The approval dialog gets the text 同意 and its approve handler. Button4 on the list opens
        ' it, and the list's question is answered Yes.
        WhenShown(Of frmCheckItemEdit)(Sub(dlg)
                                           dlg.TextBoxX2.Text = "同意"
                                           CallMember(dlg, "Button3_Click", dlg.Button3, EventArgs.Empty)
                                       End Sub)
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            CallMember(frm, "Button4_Click", frm.Button4, EventArgs.Empty)
            ProgramSession.Pump()
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        frm.Close()
        ' The first request now has ItemState 1 and the approval text.
        Assert.Equal(1L, CLng(Scalar("SELECT ItemState FROM TR_CheckItem_List WHERE ListNo=" & strCheck)))
        Assert.Equal("同意", CStr(Scalar("SELECT CheckText FROM TR_CheckItem_List WHERE ListNo=" & strCheck)))
        ' the desk's waiting dialog sees the approval
        Dim dlgSend As New frmCheckItemSend With {.m_strCListNo = strCheck}
        dlgSend.Show()
        ' The waiting dialog checks the request. The pump allows it up to 8000 ms to see the
        ' approval and set its flag.
        ProgramSession.Pump(Function() dlgSend.m_blnUpdateFlag, 8000)
        Assert.True(dlgSend.m_blnUpdateFlag)
        If Not dlgSend.IsDisposed Then dlgSend.Close()
    End Sub

    <Fact>
    Public Sub LockClearOut_erases_the_room_card_at_check_out_and_logs_it()
        ProgramSession.Start()
        ' C, the minutes and seconds, and the counter's last digit. The counter is bumped by hand
        ' so the next fact's room number differs.
        Dim strRoom As String = "C" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString
        m_intSeq += 1
        ' a guest card of the room on the encoder
        Dim dlgMake As New frmLockReader With {.m_strOrderNo = "", .m_strRoomNo = "", .m_strBListNo = ""}
        dlgMake.Show()
        ' The encoder is opened by the form's timer, so the card button is pressed only once that
        ' timer has stopped.
        ProgramSession.Pump(Function() Not dlgMake.Timer1.Enabled)
        dlgMake.TextBox1.Text = strRoom
        CallMember(dlgMake, "Button1_Click", dlgMake.Button1, EventArgs.Empty)
        dlgMake.Close()
        ' check-out asks for the card back (mdlLockPublic.LockClearRoomKey)
        Dim blnKeep As Boolean = main_ParamList.m_blnLockClearDo
        main_ParamList.m_blnLockClearDo = True
        Try
            ' LockClearRoomKey opens frmLockClearOut modally. The handler waits for its encoder
            ' and calls the erase handler.
            WhenShown(Of frmLockClearOut)(Sub(dlg)
                                              ProgramSession.Pump(Function() Not dlg.Timer1.Enabled)
                                              CallMember(dlg, "Button4_Click", dlg.Button4, EventArgs.Empty)
                                          End Sub, 8000)
            ' The order and stay line are passed empty; only the room is given.
            Assert.True(LockClearRoomKey("", strRoom, ""))
        Finally
            main_ParamList.m_blnLockClearDo = blnKeep
        End Try
        ' One 注销 row for the room, so the erase was logged.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_MadeLock_List WHERE Room_No='" & strRoom & "' AND DoType LIKE '注销%'")))
    End Sub

    <Fact>
    Public Sub LockReader_card_of_a_room_added_in_batch_opens_its_room_and_is_erased_at_its_check_out()
        ' a room of the batch add (frmRoomInfromAdd leaves its lock number blank) with a guest in it
        Dim strType As String = NewName("型")
        AddRoomType(strType, 200)
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        Dim strPrefix As String = "K" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString
        ' Two rooms on floor 1, prefix101 and prefix102.
        AddRooms(strBuild, strType, strPrefix, 1, 1, 2)
        Dim strRoom As String = strPrefix & "101"
        Assert.True(WalkIn(strRoom, "卡客", 200), String.Join(" | ", ProgramSession.Messages))
        ' The order of the room's stay whose Room_BillState is 2, trimmed before use.
        Dim strOrder As String = CStr(Scalar("SELECT Order_No FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "' AND Room_BillState=2")).Trim()
        ' a guest in the room beside it, checked in later
        Assert.True(WalkIn(strPrefix & "102", "邻客", 200), String.Join(" | ", ProgramSession.Messages))
        ' the guest's card, made as the board's card button opens the encoder (tied to no room)
        Dim dlgMake As New frmLockReader With {.m_strOrderNo = "", .m_strRoomNo = "", .m_strBListNo = ""}
        dlgMake.Show()
        ProgramSession.Pump(Function() Not dlgMake.Timer1.Enabled)
        dlgMake.TextBox1.Text = strRoom
        dlgMake.Button1.PerformClick()
        ProgramSession.Pump()
        dlgMake.Close()
        ' The card written is checked in LockCard.txt in the tests' base folder. With the lock
        ' number left blank by the batch add, its LockNo line carries the room number.
        Dim strCard As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LockCard.txt")
        Assert.Contains("LockNo=" & strRoom, IO.File.ReadAllLines(strCard))
        ' the room's check-out (退房) in its account window asks for the card back
        Dim blnKeep As Boolean = main_ParamList.m_blnLockClearDo
        main_ParamList.m_blnLockClearDo = True
        Try
            ' ShowOrderConsume below opens the account window modally for the stay's order.
            ' Inside, the handler waits for the room's row and selects it, registers answers for
            ' the card erase and the settlement dialog, and presses the check-out button.
            WhenShown(Of frmOrderConsume)(Sub(frm)
                                              ProgramSession.Pump(Function() frm.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text.Trim() = strRoom))
                                              frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text.Trim() = strRoom).Selected = True
                                              WhenShown(Of frmLockClearOut)(Sub(dlg)
                                                                                ProgramSession.Pump(Function() Not dlg.Timer1.Enabled)
                                                                                dlg.Button4.PerformClick()
                                                                            End Sub, 8000)
                                              ' The settlement dialog is closed without settling.
                                              WhenShown(Of frmOrderReckon)(Sub(dlg) dlg.Close(), 15000)
                                              frm.ButtonR1.PerformClick()
                                              ProgramSession.Pump()
                                              ' the account is left unsettled: closed without going back to it
                                              WhenShown(Of frmOrderConsumeClose)(Sub(dlg) dlg.Button2.PerformClick())
                                              frm.Close()
                                          End Sub, 30000)
            ShowOrderConsume(strOrder, "0", True)
        Finally
            main_ParamList.m_blnLockClearDo = blnKeep
        End Try
        ' The erase removed the card file, and the stay's Room_BillState is no longer 2.
        Assert.False(IO.File.Exists(strCard))
        Assert.NotEqual(2L, CLng(Scalar("SELECT Room_BillState FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'")))
        ' the erase is logged under the room's own stay
        Assert.Equal(strOrder, CStr(Scalar("SELECT Order_No FROM TR_Room_MadeLock_List WHERE Room_No='" & strRoom & "' AND DoType LIKE '注销%'")).Trim())
    End Sub

    ' ---------------------------------------------------------------- devices

    <Fact>
    Public Sub LockReader_writes_a_guest_card_reads_it_back_and_cancels_it()
        ProgramSession.Start()
        Dim strRoom As String = "L" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString
        m_intSeq += 1
        ' opened as the room-status view's card button opens it, tied to no room
        Dim dlg As New frmLockReader With {.m_strOrderNo = "", .m_strRoomNo = "", .m_strBListNo = ""}
        dlg.Show()
        ' the card buttons start enabled; the encoder is open once the form's timer has run
        ProgramSession.Pump(Function() Not dlg.Timer1.Enabled)
        Assert.True(dlg.Button1.Enabled, "encoder opened")
        ' Two days from today at noon. The card has to read back with exactly this end.
        Dim datEnd As Date = Now.Date.AddDays(2).AddHours(12)
        dlg.TextBox1.Text = strRoom
        ' The card's period starts today at 14:00.
        dlg.DateTime1.Value = Now.Date.AddHours(14)
        dlg.DateTime2.Value = datEnd
        dlg.CheckBox1.Checked = False
        CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
        ProgramSession.Pump()
        ' One 制卡 log row for the room.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_MadeLock_List WHERE Room_No='" & strRoom & "' AND DoType LIKE '制卡%'")))
        ' the card read back: its room and the end of its period
        dlg.TextBox1.Text = ""
        dlg.DateTime2.Value = Now.Date
        CallMember(dlg, "Button3_Click", dlg.Button3, EventArgs.Empty)
        ProgramSession.Pump()
        Assert.Equal(strRoom, dlg.TextBox1.Text)
        Assert.Equal(datEnd, dlg.DateTime2.Value)
        ' cancelled: logged, and the card then reads as blank
        CallMember(dlg, "Button4_Click", dlg.Button4, EventArgs.Empty)
        ProgramSession.Pump()
        ' The cancel is logged as 注销. The read that follows leaves the room box empty.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_MadeLock_List WHERE Room_No='" & strRoom & "' AND DoType LIKE '注销%'")))
        CallMember(dlg, "Button3_Click", dlg.Button3, EventArgs.Empty)
        Assert.Equal("", dlg.TextBox1.Text)
        dlg.Close()
    End Sub

    <Fact>
    Public Sub ManIDReader_reads_the_card_on_the_reader_into_the_guest_fields()
        ProgramSession.Start()
        ' The reader's file sits in the session's program path as UTF-8 key=value lines, and is
        ' deleted in the Finally.
        Dim strFile As String = IO.Path.Combine(main_ParamList.m_strAppPath, "IDCard.txt")
        IO.File.WriteAllLines(strFile, {"Name=李四", "Sex=女", "Nation=汉", "Address=某市某路2号", "IDNo=110101198502031234", "Issuer=某市公安局", "Birth=1985-02-03", "ValidFrom=2016-01-01", "ValidTo=2036-01-01"}, Text.Encoding.UTF8)
        ' the workstation's reader model, as its settings name it
        Dim strKeepType As String = main_ParamList.m_strManIDCardType
        ' The reader model is set only for this dialog and restored in the Finally.
        main_ParamList.m_strManIDCardType = "华视CVR100UD"
        Try
            Dim dlg As New frmManIDReader
            dlg.Show()
            ' Waits until the dialog has written text into its status label.
            ProgramSession.Pump(Function() dlg.LabelT4.Text.Length > 0)
            dlg.Button1.PerformClick()
            ProgramSession.Pump()
            Assert.True(dlg.m_blnUpdateFlag)
            Assert.Equal("李四", dlg.m_strCustomName)
            Assert.Equal("110101198502031234", dlg.m_strManIDNo)
            ' The birth date comes from the file's Birth line.
            Assert.Equal(#2/3/1985#, dlg.m_datBorth)
            If Not dlg.IsDisposed Then dlg.Close()
        Finally
            main_ParamList.m_strManIDCardType = strKeepType
            IO.File.Delete(strFile)
        End Try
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
            ' Each key is removed if present and then appended again, so the file ends up holding
            ' exactly one entry for each of the four keys, whatever it held before.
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
            ' LoadParamInfor reads the file just saved. The computer name is compared with the
            ' environment's, not with the file.
            main_ParamList.LoadParamInfor()
            Assert.Equal("测试分店", main_ParamList.m_strLocalChainName)
            Assert.Equal("前台甲", main_ParamList.m_strUserDefUserName)
            Assert.Equal(4, main_ParamList.m_intVIPCardType)
            Assert.Equal(1, main_ParamList.m_intDataSourceType)
            Assert.Equal(Environment.MachineName, main_ParamList.m_strComputerName)
        Finally
            ' The original file text is written back and the parameters read again, so later facts
            ' see the original values.
            IO.File.WriteAllText(strFile, strKeep)
            main_ParamList.LoadParamInfor()
        End Try
    End Sub

    <Fact>
    Public Sub Config_saved_in_frmConfig_is_read_back_by_GetTRConfigFromDB()
        Dim frm As frmConfig = Open(Of frmConfig)()
        ' The box is flipped from its saved state, so each run stores a changed value: 1 when
        ' ticked, 0 when not.
        Dim blnNew As Boolean = Not frm.CheckBoxA1.Checked
        frm.CheckBoxA1.Checked = blnNew
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.Equal(If(blnNew, "1", "0"), CStr(Scalar("SELECT Item_Value FROM TR_Config WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND Item_Name='钟点房启用自动计费'")))
        ' The in-memory flag is set to the opposite first, so GetTRConfigFromDB must read the
        ' stored value for the assert to pass.
        main_ParamList.m_blnTimeRoomAutoFlag = Not blnNew
        Assert.True(main_ParamList.GetTRConfigFromDB(main_ParamList.m_strCurrentChainNo))
        Assert.Equal(blnNew, main_ParamList.m_blnTimeRoomAutoFlag)
        If Not frm.IsDisposed Then frm.Close()
    End Sub

    <Fact>
    Public Sub Config_from_the_menu_shows_the_saved_hourly_room_values_again_and_save_all_keeps_them()
        ProgramSession.Start()
        Dim intHours As Integer = main_ParamList.m_intTimeRoomHours
        Dim fltAdd As Double = main_ParamList.m_fltTimeRoomHourAddValue
        ' A start-hours value that differs from the current one: 5 if it is now 3, otherwise 3.
        ' The extra charge is 15.5, so with 3 hours now the expected text is 5|15.5.
        Dim strNew As String = If(intHours = 3, "5", "3") & "|15.5"
        Dim lstShown As New List(Of String)
        Try
            ' Three openings: save the new values, reopen, record and close with ButtonX5, then
            ' reopen, record and save all with ButtonX2.
            WhenShown(Of frmConfig)(Sub(f)
                                        f.TextBoxA1.Text = strNew.Split("|"c)(0)
                                        f.TextBoxA2.Text = "15.5"
                                        f.ButtonX1.PerformClick()
                                    End Sub)
            ProgramSession.OpenFromMenu(GetType(frmConfig), True)
            WhenShown(Of frmConfig)(Sub(f)
                                        lstShown.Add(f.TextBoxA1.Text & "|" & f.TextBoxA2.Text)
                                        f.ButtonX5.PerformClick()
                                    End Sub)
            ProgramSession.OpenFromMenu(GetType(frmConfig), True)
            WhenShown(Of frmConfig)(Sub(f)
                                        lstShown.Add(f.TextBoxA1.Text & "|" & f.TextBoxA2.Text)
                                        f.ButtonX2.PerformClick()
                                    End Sub)
            ProgramSession.OpenFromMenu(GetType(frmConfig), True)
            ' shown on reopening, and again after 保存所有参数 wrote every item as shown
            Assert.Equal({strNew, strNew}, lstShown)
            Dim strWhere As String = " FROM TR_Config WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND Item_Name="
            ' Both items are stored as shown.
            Assert.Equal(strNew, CStr(Scalar("SELECT Item_Value" & strWhere & "'钟点房起租时间小时'")) & "|" & CStr(Scalar("SELECT Item_Value" & strWhere & "'钟点房超过1小时加收费用'")))
        Finally
            ' The stored values and the in-memory ones are put back.
            main_ParamList.SaveTRConfigItemToDB("钟点房起租时间小时", intHours.ToString)
            main_ParamList.SaveTRConfigItemToDB("钟点房超过1小时加收费用", fltAdd.ToString)
            main_ParamList.m_intTimeRoomHours = intHours
            main_ParamList.m_fltTimeRoomHourAddValue = fltAdd
        End Try
    End Sub

    ' ---------------------------------------------------------------- card, kiosk, app dialogs

    <Fact>
    Public Sub UserCard_takes_the_number_the_reader_types_and_refuses_an_empty_swipe()
        ProgramSession.Start()
        Dim dlg As New frmUserCard
        dlg.Show()
        ProgramSession.Pump()
        ' An empty box is refused: the flag stays false and the dialog stays open.
        dlg.ButtonX1.PerformClick()
        Assert.False(dlg.m_blnUpdateFlag)
        Assert.True(dlg.Visible)
        ' The reader types the card number into the box. The dialog keeps it as m_strUserCardRom.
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
        ' A wrong password leaves a message containing 密码错误. The logged-in administrator's
        ' password is then accepted.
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
        ' Opened for the session's branch and the new type's ListNo. The dialog's load fills in
        ' the type name.
        Dim dlg As New frmChainAppSetC With {.m_strChainNo = main_ParamList.m_strCurrentChainNo, .m_strChainName = "本店", .m_strListNo = intType.ToString}
        dlg.Show()
        ProgramSession.Pump()
        Assert.Equal(strType, dlg.TextBoxX2.Text)
        ' The picture name holds an apostrophe, so the assert passes only if the saved text comes
        ' back with it intact.
        dlg.TextBoxX3.Text = "room_it's.png"
        dlg.TextBoxX4.Text = "安静"
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(dlg.m_blnUpdateFlag)
        Assert.Equal("room_it's.png", CStr(Scalar("SELECT Room_Img FROM TR_Room_Type WHERE ListNo=" & intType)))
    End Sub

    ' ---------------------------------------------------------------- member rates, photos, rights copy, app, about

    <Fact>
    Public Sub VipRoomTypePrice_gives_a_member_type_one_rate_code_whose_prices_it_lists()
        ProgramSession.Start()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 300)
        Dim strRate As String = NewName("R")
        Dim frmR As frmRoomRateList = Open(Of frmRoomRateList)()
        WhenShown(Of frmRoomRateEdit)(Sub(dlg)
                                          For i As Integer = 0 To dlg.ComboTree1.Nodes.Count - 1
                                              If dlg.ComboTree1.Nodes(i).Cells(0).Text = strType Then dlg.ComboTree1.SelectedIndex = i
                                          Next
                                          dlg.TextBox1.Text = strRate
                                          dlg.TextBox2.Text = "会员价"
                                          dlg.TextBox3.Text = "218"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frmR.ButtonX1.PerformClick()
        ProgramSession.Pump()
        frmR.Close()
        ' a member type (no form of the program enters one)
        Dim strVip As String = NewName("卡")
        ' The member type is written directly, with an empty PayForCase.
        Assert.True(RunCommSql("INSERT INTO VIP_Type(Type_Name,PayForCase) VALUES('" & strVip & "','')", True, False, False))
        ProgramSession.Messages.Clear()
        Dim frm As frmVipRoomTypePrice = CType(ProgramSession.OpenFromMenu(GetType(frmVipRoomTypePrice)), frmVipRoomTypePrice)
        ' The member type's item in ItemPanel4 is clicked to select it.
        ClickItem(frm.ItemPanel4.Items.Cast(Of DevComponents.DotNetBar.BaseItem)().First(Function(i) i.Text = strVip))
        ' 新增 (frmVIPTypeRateSet) twice for the member type: the second code for the branch is refused
        Dim lstRows As New List(Of String)
        ' Two passes with the same code: the first is saved, the second is refused.
        For Each blnFirst As Boolean In {True, False}
            WhenShown(Of frmVIPTypeRateSet)(Sub(dlg)
                                                ' the rate code as its picker (frmRateNameList) puts it in the locked box
                                                dlg.TextBoxX2.Text = strRate
                                                dlg.Button1.PerformClick()
                                            End Sub)
            CallMember(frm, "ButtonX5_Click", frm.ButtonX5, EventArgs.Empty)
            ' A refused dialog stays open until WhenShown's default 4000 ms deadline closes it, so
            ' the wait allows up to 6000 ms for it to go.
            ProgramSession.Pump(Function() Not Application.OpenForms.OfType(Of frmVIPTypeRateSet)().Any(), 6000)
            ' Rows are recorded after the first save only: label T1, the row's text and column 1.
            ' The one expected row is code|type|218.
            If blnFirst Then lstRows = frm.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) frm.LabelT1.Text & "|" & i.Text & "|" & i.SubItems(1).Text).ToList()
        Next
        frm.Close()
        Assert.Equal({strRate & "|" & strType & "|218"}, lstRows)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("已经存在改分店的价格代码信息"))
        ' One line for the member type.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM VIP_Type_List WHERE Type_Name='" & strVip & "'")))
    End Sub

    <Fact>
    Public Sub LoginLimitCopy_copies_a_groups_rights_to_the_chosen_group_but_not_onto_itself()
        ProgramSession.Start()
        Dim strGroup As String = NewName("组")
        AddGroupAndUser(strGroup, NewName("u"), "复制")
        Dim strGroupNo As String = CStr(Scalar("SELECT Group_No FROM User_Group WHERE Group_Name='" & strGroup & "'"))
        ' The administrators' group, taken from the logged-in user.
        Dim strAdminGroup As String = main_ParamList.m_strUsrGroupNo
        ProgramSession.Messages.Clear()
        ' 系统权限管理 (frmLoginLimit) → 复制权限 (frmLoginLimitCopy): first the new group onto itself, then the administrators' group onto it
        WhenShown(Of frmLoginLimit)(Sub(frm)
                                        ' ComboBox2 holds the group numbers. ComboBox1's index is
                                        ' set from a number's position in ComboBox2, so the two
                                        ' lists must be in the same order.
                                        ProgramSession.Pump(Function() frm.ComboBox2.Items.Contains(strGroupNo))
                                        ' First the new group is the source, which is refused
                                        ' because source and target would be the same. Then the
                                        ' administrators' group is the source.
                                        For Each strSource As String In {strGroupNo, strAdminGroup}
                                            frm.ComboBox1.SelectedIndex = frm.ComboBox2.Items.IndexOf(strSource)
                                            WhenShown(Of frmLoginLimitCopy)(Sub(dlg)
                                                                                ' The target is the tree node whose Tag is the new
                                                                                ' group's number.
                                                                                dlg.TreeView1.SelectedNode = dlg.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().FirstOrDefault(Function(n) CStr(n.Tag) = strGroupNo)
                                                                                dlg.ButtonX1.PerformClick()
                                                                            End Sub)
                                            frm.ButtonX4.PerformClick()
                                        Next
                                        frm.ButtonX3.PerformClick()
                                    End Sub, 20000)
        ProgramSession.OpenFromMenu(GetType(frmLoginLimit), True)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("导入前后用户组不能相同"))
        ' The copy gave the new group men_bar325, which the administrators' group has.
        Assert.Equal(1L, CLng(Scalar("SELECT Use_Flag FROM Sys_Group_Quanxian WHERE Group_No='" & strGroupNo & "' AND Modul_Name='men_bar325'")))
    End Sub

    <Fact>
    Public Sub AppConfig_saves_the_app_home_page_and_shows_it_again()
        Dim strBanner As String = NewName("b") & ".png"
        Dim strShown As String = ""
        For Each blnSave As Boolean In {True, False}
            Dim frm As frmAppConfig = CType(ProgramSession.OpenFromMenu(GetType(frmAppConfig)), frmAppConfig)
            ' Tab 3 holds the home page fields.
            frm.TabControl1.SelectedTabIndex = 3
            ProgramSession.Pump()
            If blnSave Then
                frm.TextBoxX1.Text = strBanner
                frm.TextBoxX5.Text = "It's 近地铁"
                frm.CheckBox1.Checked = True
                ' Saves on the first pass. The second pass only reads what the form shows when it
                ' opens again.
                CallMember(frm, "ButtonD1_Click", frm.ButtonD1, EventArgs.Empty)
            Else
                strShown = frm.TextBoxX1.Text & "|" & frm.TextBoxX5.Text & "|" & frm.CheckBox1.Checked
            End If
            frm.Close()
        Next
        Assert.Equal(strBanner & "|It's 近地铁|True", strShown)
        ' TR_MobileParam holds one row however often it is saved.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_MobileParam")))
    End Sub

    <Fact>
    Public Sub About_opens_from_the_menu()
        ' Without the dialog flag, OpenFromMenu returns the opened form.
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmAbout))
        Assert.IsType(Of frmAbout)(frm)
        Assert.False(frm.IsDisposed)
        frm.Close()
    End Sub

End Class

' ---- windows opened on the way
' The windows that SetupTests' jobs open on the way: the night audit's report scan, the hotel date,
' the system version, the clear-data code, the operation log, the lock-card log, the SQL window,
' the chain app settings, the branch picker, the second user's password check and the guest ID
' photo and police-room dialogs; each opened from the button that opens it in the program.
Partial Public Class SetupTests

    <Fact>
    Public Sub NightCheckScanReport_flags_the_day_whose_year_total_is_not_the_running_sum()
        ProgramSession.Start()
        Dim strChain As String = main_ParamList.m_strCurrentChainNo
        ' the day report's total rows (TypeID 9): the year restarts on 2003-01-01; 01-02 is wrong
        For Each strRow As String In {"2002-12-31',500,500", "2003-01-01',10,10", "2003-01-02',20,35", "2003-01-03',5,35"}
            ' Each row's text closes the date's quote itself, so the statement reads
            ' VALUES('2003-01-02',20,35,9,0,'branch'). The 2002-12-31 row lies before the range.
            ' Because the year restarts, 01-01's year total of 10 equals its own day value rather
            ' than adding to 500.
            Assert.True(RunCommSql("INSERT INTO TR_RepHotelDayReport(HotelDate,DayVal,YearVal,TypeID,SubID,Chain_No) VALUES('" & strRow & ",9,0,'" & strChain & "')", True, False, False))
        Next
        Dim lstShown As New List(Of String), strLabel As String = ""
        ProgramSession.Messages.Clear()
        WhenShown(Of frmNightCheckScanReport)(Sub(dlg)
                                                   ' a range reaching the open hotel day is refused
                                                   dlg.DateTimeA2.Value = dlg.m_datHotelDate
                                                   ' The first scan ends on the open hotel day and must
                                                   ' be refused with a message.
                                                   CallMember(dlg, "ButtonA1_Click", dlg.ButtonA1, EventArgs.Empty)
                                                   dlg.DateTimeA1.Value = #1/1/2003#
                                                   dlg.DateTimeA2.Value = #1/3/2003#
                                                   ' The scan from 01-01 to 01-03 covers three rows and
                                                   ' must flag only 01-02.
                                                   CallMember(dlg, "ButtonA1_Click", dlg.ButtonA1, EventArgs.Empty)
                                                   lstShown.AddRange(dlg.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                                                   strLabel = dlg.LabelA.Text
                                                   dlg.Close()
                                               End Sub)
        Dim frm As frmNightCheck = CType(ProgramSession.OpenFromMenu(GetType(frmNightCheck)), frmNightCheck)
        ' The audit window's button opens the report scan. The pump waits until the handler has
        ' recorded the label.
        CallMember(frm, "ButtonX2_Click", frm.ButtonX2, EventArgs.Empty)
        ProgramSession.Pump(Function() strLabel <> "")
        frm.Close()
        Assert.Equal({"2003-01-02 上日年累计:10,本日营业:20,本日年累计:30"}, lstShown.ToArray())
        Assert.Equal("扫描完成 3条,发现 1", strLabel)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("扫描报表的日期必须小于当前酒店日期"))
    End Sub

    <Fact>
    Public Sub SystemDate_saves_the_audit_time_and_logs_it_and_a_move_back_answered_No_writes_nothing()
        Dim strChain As String = main_ParamList.m_strCurrentChainNo
        Dim frm As frmConfig = Open(Of frmConfig)()
        Dim datKeepTime As Date = main_ParamList.m_datNightCheckTime
        Dim blnKeepAuto As Boolean = main_ParamList.m_blnNightCheckAutoFlag
        Dim datDay As Date
        Try
            WhenShown(Of frmSystemDate)(Sub(dlg)
                                            ' The dialog opens on the current hotel day, which is
                                            ' kept. Only the audit time changes, to 03:17, and the
                                            ' automatic audit is ticked.
                                            datDay = dlg.DateTime1.Value.Date
                                            dlg.DateTime2.Value = Today.AddHours(3).AddMinutes(17)
                                            dlg.CheckBox1.Checked = True
                                            CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                        End Sub)
            ' Opens frmSystemDate from frmConfig. frmConfig then shows the new time.
            CallMember(frm, "ButtonT1_Click", frm.ButtonT1, EventArgs.Empty)
            Assert.Equal("03:17:00", frm.DateTime9.Value.ToString("HH:mm:ss"))
            Assert.Equal("03:17:00", CDate(Scalar("SELECT NightCheckTime FROM Chain_Infor WHERE Chain_No='" & strChain & "'")).ToString("HH:mm:ss"))
            Assert.Equal(1L, CLng(Scalar("SELECT NightCheckFlag FROM Chain_Infor WHERE Chain_No='" & strChain & "'")))
            Assert.Equal(datDay, CDate(Scalar("SELECT SystemDate FROM TR_Night_Date WHERE Chain_No='" & strChain & "'")).Date)
            ' The log line names the day and the time exactly.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Used_Record WHERE Remarks='修改夜审参数:酒店日期" & datDay.ToString("yyyy-MM-dd") & ",夜审时间03:17:00'")))
            ' a day back, answered No: the date stays and nothing is logged
            ProgramSession.MessageAnswer = DialogResult.No
            ' Moving a day back asks for confirmation, answered No here. The save then does
            ' nothing: the flag is false, the date is unchanged and no log line is written.
            Dim blnFlag As Boolean = True
            WhenShown(Of frmSystemDate)(Sub(dlg)
                                            dlg.DateTime1.Value = datDay.AddDays(-1)
                                            dlg.DateTime2.Value = Today.AddHours(4)
                                            CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                            blnFlag = dlg.m_blnUpdateFlag
                                            dlg.Close()
                                        End Sub)
            CallMember(frm, "ButtonT1_Click", frm.ButtonT1, EventArgs.Empty)
            Assert.False(blnFlag)
            Assert.Equal(datDay, CDate(Scalar("SELECT SystemDate FROM TR_Night_Date WHERE Chain_No='" & strChain & "'")).Date)
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Used_Record WHERE Remarks LIKE '修改夜审参数:酒店日期" & datDay.AddDays(-1).ToString("yyyy-MM-dd") & "%'")))
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
            ' The time and the automatic flag are put back in memory, and the flag in the data
            ' host.
            main_ParamList.m_datNightCheckTime = datKeepTime
            main_ParamList.m_blnNightCheckAutoFlag = blnKeepAuto
            RunCommSql("UPDATE Chain_Infor SET NightCheckFlag=" & If(blnKeepAuto, 1, 0) & " WHERE Chain_No='" & strChain & "'", True, False, False)
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SysVerNo_saves_the_version_and_update_address_and_shows_them_again()
        Dim frm As frmConfig = Open(Of frmConfig)()
        ' A unique address, so the shown text can only come from this save.
        Dim strUrl As String = "http://127.0.0.1/" & NewName("up") & "/"
        Dim strShown As String = ""
        For Each blnSave As Boolean In {True, False}
            WhenShown(Of frmSysVerNo)(Sub(dlg)
                                          If blnSave Then
                                              dlg.TextBox1.Text = "321"
                                              dlg.TextBox0.Text = "7"
                                              dlg.TextBox2.Text = strUrl
                                              dlg.CheckBox1.Checked = True
                                              CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                          Else
                                              strShown = dlg.TextBox1.Text & "|" & dlg.TextBox0.Text & "|" & dlg.TextBox2.Text
                                              dlg.Close()
                                          End If
                                      End Sub)
            CallMember(frm, "ButtonX4_Click", frm.ButtonX4, EventArgs.Empty)
        Next
        frm.Close()
        Assert.Equal("321|7|" & strUrl, strShown)
        ' The version number is stored in VIP_Config row 1.
        Assert.Equal(321L, CLng(Scalar("SELECT HotelRoomVerNo FROM VIP_Config WHERE ListNo=1")))
    End Sub

    <Fact>
    Public Sub Start_runs_the_updater_and_ends_once_SysVerNo_publishes_a_newer_version()
        ' The update check that frmMain's Load runs after the login, on a main window of its own shown
        ' without its Load (the licence check); the test only records its closing and keeps it open.
        ' The update address is a folder on this machine (a file: URL) holding the updater that the
        ' build made; AutoUpdateToolExeFile fetches it into the program's folder (m_strAppPath, in the
        ' tests the runner's) when its number is newer, and the check starts it from there.
        Dim frm As frmConfig = Open(Of frmConfig)()
        ' The updater's number and the config file's bytes are kept for the Finally.
        Dim lngToolID As Long = main_ParamList.m_lngAutoUpdateAppID
        Dim strFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim bytOld() As Byte = IO.File.ReadAllBytes(strFile)
        Dim strArgs As String = IO.Path.Combine(main_ParamList.m_strAppPath, "AutoUpdateArgs.txt")
        ' A temporary folder with the updater copied into it serves as the update address. Its
        ' file: URL, from Uri.AbsoluteUri, is what SysVerNo saves.
        Dim strWeb As String = IO.Path.Combine(IO.Path.GetTempPath(), NewName("upd"))
        IO.Directory.CreateDirectory(strWeb)
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "AutoUpdate.exe"), IO.Path.Combine(strWeb, "AutoUpdate.exe"))
        Dim strUrl As String = New Uri(strWeb).AbsoluteUri
        Dim frmNew As New frmMain
        Dim objLoad = GetType(frmMain).GetMethod("frmMain_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' frmMain's Load handler is detached before Show. A delegate with the same target and
        ' method equals the one the form attached, so RemoveEventHandler removes it and Show runs
        ' no licence check.
        GetType(Form).GetEvent("Load").RemoveEventHandler(frmNew, [Delegate].CreateDelegate(GetType(EventHandler), frmNew, objLoad))
        Dim blnClosing As Boolean = False
        Dim objClosing As FormClosingEventHandler = Sub(sender As Object, e As FormClosingEventArgs)
                                                        blnClosing = True
                                                        e.Cancel = True
                                                    End Sub
        AddHandler frmNew.FormClosing, objClosing
        Try
            frmNew.Show()
            ' first this install's own version and updater number, then one newer of each
            For Each lngNewer As Long In {0, 1}
                WhenShown(Of frmSysVerNo)(Sub(dlg)
                                              dlg.TextBox1.Text = (main_ParamList.m_lngVIPAppVerListNo + lngNewer).ToString
                                              dlg.TextBox0.Text = (lngToolID + lngNewer).ToString
                                              dlg.TextBox2.Text = strUrl
                                              dlg.CheckBox1.Checked = True
                                              CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                          End Sub)
                CallMember(frm, "ButtonX4_Click", frm.ButtonX4, EventArgs.Empty)
                ' The args file is deleted before each check, so its presence afterwards shows
                ' that this check started the updater.
                IO.File.Delete(strArgs)
                ' The check is run by hand, since Load was detached.
                CallMember(frmNew, "RunAutoUpdate")
                CallMember(frmNew, "frmMain_Shown", frmNew, EventArgs.Empty)   ' as the window is shown after its Load
                ' blnClosing is read when the call is made. If the check has already asked to
                ' close, the pump waits up to 15000 ms for the updater's args file; otherwise only
                ' 1000 ms, because pass 0 expects nothing.
                ProgramSession.Pump(Function() IO.File.Exists(strArgs) AndAlso New IO.FileInfo(strArgs).Length > 0, If(blnClosing, 15000, 1000))
                ProgramSession.Pump()
                If lngNewer = 0 Then
                    Assert.False(blnClosing)
                    Assert.False(IO.File.Exists(strArgs))
                End If
            Next
            Assert.True(blnClosing)
            ' The four lines recorded by the updater, including the update address.
            Assert.Equal({"tyvipaud", strUrl, "HotelRoomT6", "酒店管理系统"}, IO.File.ReadAllLines(strArgs))
            ' the fetched updater's number is kept
            Assert.Equal(lngToolID + 1, main_ParamList.m_lngAutoUpdateAppID)
        Finally
            RemoveHandler frmNew.FormClosing, objClosing
            frmNew.Dispose()
            ' Everything the check changed is put back: the updater number, the config file, the
            ' args file, the fetched updater and the temporary folder.
            main_ParamList.m_lngAutoUpdateAppID = lngToolID
            IO.File.WriteAllBytes(strFile, bytOld)
            IO.File.Delete(strArgs)
            IO.File.Delete(IO.Path.Combine(main_ParamList.m_strAppPath, "AutoUpdate.exe"))
            IO.Directory.Delete(strWeb, True)
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChainClearPswd_refuses_a_wrong_code_and_stays_open()
        Dim frm As frmConfig = Open(Of frmConfig)()
        Dim blnFlag As Boolean = True, blnOpen As Boolean = False
        WhenShown(Of frmChainClearPswd)(Sub(dlg)
                                            dlg.TextBox1.Text = "wrong"
                                            ' A wrong code: the flag stays false and the dialog is
                                            ' still open. The handler then closes it itself.
                                            CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                            blnFlag = dlg.m_blnUpdateFlag
                                            blnOpen = Not dlg.IsDisposed AndAlso dlg.Visible
                                            dlg.Close()
                                        End Sub)
        CallMember(frm, "ButtonX10_Click", frm.ButtonX10, EventArgs.Empty)
        frm.Close()
        Assert.False(blnFlag)
        Assert.True(blnOpen)
    End Sub

    <Fact>
    Public Sub ChainClearPswd_takes_its_code_from_the_setting()
        ' Mono builds each ConfigurationManager.AppSettings read afresh from the loaded config, so the
        ' setting is changed there (found by name: the tests reference no System.Configuration), for
        ' this run only, and put back after it
        Dim objSystem As Object = Type.GetType("System.Configuration.ConfigurationManager, System.Configuration, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a").GetField("configSystem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        ' objSetting is used late-bound, as are its Value reads and writes.
        Dim objSetting As Object = objSystem.GetType().GetProperty("Configuration", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(objSystem).AppSettings.Settings("strChainClearPswd")
        Dim strOld As String = objSetting.Value
        Dim frm As frmConfig = Open(Of frmConfig)()
        Dim blnBlank As Boolean = True, blnOldCode As Boolean = True, blnNewCode As Boolean = False
        Try
            WhenShown(Of frmChainClearPswd)(Sub(dlg)
                                                ' With the setting empty, the press is refused.
                                                objSetting.Value = ""
                                                CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                                blnBlank = dlg.m_blnUpdateFlag
                                                ' With the setting NewCode41, the previous setting's
                                                ' code is refused and " newcode41 " is accepted. The
                                                ' comparison therefore ignores surrounding spaces
                                                ' and letter case, and the setting is read again at
                                                ' each press.
                                                objSetting.Value = "NewCode41"
                                                dlg.TextBox1.Text = strOld
                                                CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                                blnOldCode = dlg.m_blnUpdateFlag
                                                dlg.TextBox1.Text = " newcode41 "
                                                CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                                blnNewCode = dlg.m_blnUpdateFlag
                                            End Sub)
            ' the clear's question that follows gets the default answer (OK, not Yes): nothing is cleared
            CallMember(frm, "ButtonX10_Click", frm.ButtonX10, EventArgs.Empty)
        Finally
            ' The setting is put back in the loaded configuration.
            objSetting.Value = strOld
            frm.Close()
        End Try
        Assert.False(blnBlank)
        Assert.False(blnOldCode)
        Assert.True(blnNewCode)
    End Sub

    <Fact>
    Public Sub UsedList_opened_from_the_board_finds_the_logged_entry_and_shows_it_whole()
        ProgramSession.Start()
        Dim strText As String = NewName("g10日志")
        ' A unique log text is written first.
        Assert.True(WriteUsedInform("测试操作 " & strText & " 完成"))
        ' Earlier boards and log windows are closed, so First below finds the window opened now.
        For Each frmOld As Form In main_Form.MdiChildren.Where(Function(f) TypeOf f Is frmRoomStateView OrElse TypeOf f Is frmUsedList).ToList()
            frmOld.Close()
        Next
        Dim frmBoard As frmRoomStateView = CType(ProgramSession.OpenFromMenu(GetType(frmRoomStateView)), frmRoomStateView)
        CallMember(frmBoard, "frmRoomStateView_Deactivate", frmBoard, EventArgs.Empty)
        ' The board's menu handler opens the log window as an MDI child of main_Form.
        CallMember(frmBoard, "操作日志查询MenuItem_Click", frmBoard, EventArgs.Empty)
        ProgramSession.Pump()
        Dim frm As frmUsedList = main_Form.MdiChildren.OfType(Of frmUsedList)().First()
        frm.TextBoxX1.Text = strText
        CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
        ' Exactly one row, with the logged-in user's name in column 0.
        Assert.Equal(1, frm.ListView1.Items.Count)
        Assert.Equal(main_ParamList.m_strUserName, frm.ListView1.Items(0).Text)
        Dim strShown As String = ""
        WhenShown(Of frmUsedListView)(Sub(dlg)
                                          strShown = dlg.TextBoxX1.Text
                                          dlg.Close()
                                      End Sub)
        frm.ListView1.Items(0).Selected = True
        ' A double-click opens the whole entry in frmUsedListView.
        CallMember(frm, "ListView1_DoubleClick", frm.ListView1, EventArgs.Empty)
        frm.Close()
        frmBoard.Close()
        Assert.Equal("测试操作 " & strText & " 完成", strShown)
    End Sub

    <Fact>
    Public Sub LockMadeList_from_the_card_window_lists_the_rooms_cards_by_kind()
        ProgramSession.Start()
        Dim strRoom As String = "M" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString
        m_intSeq += 1
        Dim dlg As New frmLockReader With {.m_strOrderNo = "", .m_strRoomNo = "", .m_strBListNo = ""}
        dlg.Show()
        ProgramSession.Pump(Function() Not dlg.Timer1.Enabled)
        dlg.TextBox1.Text = strRoom
        ' The card is made and then cancelled, which gives two log rows for the room.
        CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
        CallMember(dlg, "Button4_Click", dlg.Button4, EventArgs.Empty)
        ProgramSession.Pump()
        Dim lstAll As New List(Of String), lstMade As New List(Of String)
        WhenShown(Of frmLockMadeList)(Sub(f)
                                          ' All rows, each recorded as its kind (column 2) and
                                          ' room (column 3).
                                          lstAll.AddRange(f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text))
                                          f.ComboBoxX1.Text = "制卡"
                                          ' Filtered to 制卡: one row.
                                          CallMember(f, "RefreshReport")
                                          lstMade.AddRange(f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text))
                                          f.Close()
                                      End Sub)
        dlg.TextBox1.Text = strRoom
        ' Button5 opens the card log for the room in TextBox1.
        CallMember(dlg, "Button5_Click", dlg.Button5, EventArgs.Empty)
        dlg.Close()
        Assert.Equal(2, lstAll.Count)
        Assert.Contains(lstAll, Function(s) s.StartsWith("制卡") AndAlso s.EndsWith("|" & strRoom))
        Assert.Contains(lstAll, Function(s) s.StartsWith("注销"))
        Assert.Equal(1, lstMade.Count)
    End Sub

    <Fact>
    Public Sub AppConfig_branch_offer_and_its_room_type_are_set_through_ChainAppSetA_B_B1_and_RoomTypeList()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 260)
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        AddRooms(strBuild, strType, "P" & Now.ToString("mmss") & m_intSeq.ToString("00"), 1, 1, 2)
        Dim strTitle As String = NewName("优惠")
        ' The address ends with It's, so the apostrophe has to survive the save.
        Dim strAddress As String = NewName("某路") & " It's"
        Dim frm As frmAppConfig = CType(ProgramSession.OpenFromMenu(GetType(frmAppConfig)), frmAppConfig)
        Try
            ' the branch's address (tab A)
            frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = main_ParamList.m_strCurrentChainNo).Selected = True
            WhenShown(Of frmChainAppSetA)(Sub(dlg)
                                              dlg.TextBoxX3.Text = strAddress
                                              CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                          End Sub)
            CallMember(frm, "ButtonA1_Click", frm.ButtonA1, EventArgs.Empty)
            Assert.Equal(strAddress, CStr(Scalar("SELECT Chain_Address FROM Chain_Infor WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "'")))
            ' a new offer (tab B), then its room type picked from the branch's room types
            WhenShown(Of frmChainAppSetB)(Sub(dlg)
                                              dlg.TextBoxX1.Text = strTitle
                                              dlg.TextBoxX6.Text = "周末八折"
                                              CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                          End Sub)
            frm.TabControl1.SelectedTabIndex = 1
            ProgramSession.Pump()
            CallMember(frm, "ButtonB1_Click", frm.ButtonB1, EventArgs.Empty)
            ' The offer's ListNo is read by its unique title, and its row is then selected by Tag.
            Dim strListNo As String = CStr(Scalar("SELECT ListNo FROM TR_AppNews_List WHERE News_Title='" & strTitle & "'"))
            frm.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = strListNo).Selected = True
            Dim strListed As String = ""
            WhenShown(Of frmChainAppRoomTypeList)(Sub(dlg)
                                                      ' The room type list fills after it appears. The
                                                      ' handler waits for the type, records its columns
                                                      ' (the type, 260 twice, and the count of 2 rooms)
                                                      ' and picks it.
                                                      ProgramSession.Pump(Function() dlg.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = strType))
                                                      Dim itm As ListViewItem = dlg.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strType)
                                                      itm.Selected = True
                                                      strListed = String.Join("|", itm.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))
                                                      CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                                  End Sub, 8000)
            WhenShown(Of frmChainAppSetB)(Sub(dlg)
                                              ' B1 opens the room-type list itself; it is saved once the list has filled it
                                              Dim tmrB1 As New Timer With {.Interval = 50}
                                              AddHandler tmrB1.Tick, Sub()
                                                                         ' ButtonX1 opens B1 modally, and B1 opens the room
                                                                         ' type list itself. The poll takes a visible B1 only
                                                                         ' once its TextBox1 shows the type, which happens
                                                                         ' after the list's pick, and then saves it.
                                                                         Dim dlgB1 As frmChainAppSetB1 = Application.OpenForms.OfType(Of frmChainAppSetB1)().FirstOrDefault(Function(f) f.Visible AndAlso f.TextBox1.Text = strType)
                                                                         If dlgB1 Is Nothing Then Exit Sub
                                                                         tmrB1.Stop()
                                                                         CallMember(dlgB1, "Button1_Click", dlgB1.Button1, EventArgs.Empty)
                                                                     End Sub
                                              tmrB1.Start()
                                              CallMember(dlg, "ButtonX1_Click", dlg.ButtonX1, EventArgs.Empty)
                                              tmrB1.Dispose()
                                              dlg.Close()
                                          End Sub, 15000)
            ' Opens frmChainAppSetB for the selected offer.
            CallMember(frm, "ButtonB2_Click", frm.ButtonB2, EventArgs.Empty)
            Assert.Equal(strType & "|260|260|2", strListed)
            ' One row for the offer and the type, with a room count of 2.
            Dim lds As DataSet = GetDateSet("SELECT RoomPrice,RoomCount FROM TR_AppNews_RoomType WHERE AListNo=" & strListNo & " AND Room_Type='" & strType & "'", False, False)
            Assert.Equal(1, lds.Tables(0).Rows.Count)
            Assert.Equal(2, CInt(lds.Tables(0).Rows(0)("RoomCount")))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChainListSel_gives_the_new_group_its_branch_or_all_branches()
        ProgramSession.Start()
        ' A new group dialog with no branch chosen yet.
        Dim dlg As New frmLoginGroupAdd With {.m_blnNewFlag = True, .m_strChainNo = "", .m_strChainName = ""}
        dlg.Show()
        ProgramSession.Pump()
        ' All branches first, then one. The last choice, the single branch, is the one the save
        ' stores.
        For Each blnAll As Boolean In {True, False}
            WhenShown(Of frmChainListSel)(Sub(f)
                                              If blnAll Then
                                                  CallMember(f, "ButtonX3_Click", f.ButtonX3, EventArgs.Empty)
                                              Else
                                                  f.TextBoxX1.Text = "本店"
                                                  ' Filtered by name, and the first row taken.
                                                  CallMember(f, "RefreshChain")
                                                  f.ListView1.Items(0).Selected = True
                                                  CallMember(f, "ButtonX1_Click", f.ButtonX1, EventArgs.Empty)
                                              End If
                                          End Sub)
            CallMember(dlg, "Button3_Click", dlg.Button3, EventArgs.Empty)
            ' All branches show as <所有>, and one branch as number|name.
            Assert.Equal(If(blnAll, "<所有>", main_ParamList.m_strCurrentChainNo & "|本店"), dlg.TextBox1.Text)
        Next
        Dim strGroup As String = NewName("组")
        dlg.TextBox2.Text = strGroup
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        If Not dlg.IsDisposed Then dlg.Close()
        Assert.Equal(main_ParamList.m_strCurrentChainNo, CStr(Scalar("SELECT Chain_No FROM User_Group WHERE Group_Name='" & strGroup & "'")))
    End Sub

    <Fact>
    Public Sub UserPswdCheck_lets_a_user_without_the_right_clear_a_card_on_a_second_users_password()
        ProgramSession.Start()
        Dim strUser As String = NewName("u")
        AddGroupAndUser(NewName("组"), strUser, "员工" & strUser)
        Dim strRoom As String = "U" & Now.ToString("mmss") & m_intSeq.ToString("00")
        ' The administrator's name, trimmed, for the expected log text.
        Dim strAdminName As String = CStr(Scalar("SELECT Use_Name FROM User_QuanXian WHERE Use_No='" & ProgramSession.AdminUser & "'")).Trim()
        Dim blnWrong As Boolean = True
        Try
            Assert.True(ProgramSession.Login(strUser, ""))
            ' The new user lacks men_bar358.
            Assert.False(GetUserLimits("men_bar358"))
            ' The card erase dialog, for a room that has no card.
            Dim frm As New frmLockClearOut With {.m_strOrderNo = "", .m_strRoomNo = strRoom, .m_strBListNo = ""}
            frm.Show()
            ProgramSession.Pump(Function() Not frm.Timer1.Enabled)
            ProgramSession.Messages.Clear()
            Dim blnOwn As Boolean = True
            ' The second user's password dialog gets three tries: the user's own password, the
            ' administrator with a wrong one, then the administrator with the right one.
            WhenShown(Of frmUserPswdCheck)(Sub(dlg)
                                               ' the user's own password: right, but the group lacks the right
                                               dlg.ComboBox2.Text = strUser
                                               dlg.TextBox1.Text = ""
                                               CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                               ' The right own password is still refused, because
                                               ' the group lacks the right: the flag is false and
                                               ' the dialog is still visible.
                                               blnOwn = dlg.m_blnUpdateFlag OrElse Not dlg.Visible
                                               dlg.ComboBox2.Text = ProgramSession.AdminUser
                                               dlg.TextBox1.Text = "wrong"
                                               CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                               blnWrong = dlg.m_blnUpdateFlag
                                               dlg.TextBox1.Text = ProgramSession.AdminPassword
                                               CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                                           End Sub, 10000)
            ' Opens the password check. After the administrator's password, the erase goes ahead
            ' and the dialog's flag is set.
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Assert.True(frm.m_blnUpdateFlag)
            Assert.False(blnOwn)
            Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("密码错误"))
        Finally
            BackToAdmin()
        End Try
        Assert.False(blnWrong)
        ' The erase is logged under the administrator who gave the password.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Used_Record WHERE Remarks='无卡注销:,房号:" & strRoom & ",操作:" & ProgramSession.AdminUser & "|" & strAdminName & "'")))
    End Sub

    <Fact>
    Public Sub ManIDGARoom_fills_the_guests_the_police_system_has_for_the_room_and_ManIDPhoto_shows_the_first()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 200)
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        Dim strPrefix As String = "G" & Now.ToString("mmss") & m_intSeq.ToString("00")
        AddRooms(strBuild, strType, strPrefix, 1, 1, 1)
        Dim strRoom As String = strPrefix & "101"
        Dim strChain As String = main_ParamList.m_strCurrentChainNo
        ' the police system's rows for the room: one an hour old (not read), then the two guests
        For Each objRow In {New With {.Name = "旧客", .ID = "110101197001010011", .Min = -60}, New With {.Name = "王五", .ID = "110101198001010012", .Min = -10}, New With {.Name = "赵六", .ID = "110101199001010013", .Min = -5}}
            ' The birth date is built from characters 7 to 10 of the ID, for example 1980 from
            ' 110101198001010012, giving 1980-01-01.
            Assert.True(RunCommSql("INSERT INTO TR_Room_GASited(xm,xb,mz,sfzh,zz,rzsj,fh,csrq,Chain_No) VALUES('" & objRow.Name & "','男','汉','" & objRow.ID & "','某市某路3号','" & Now.AddMinutes(objRow.Min).ToString("yyyy-MM-dd HH:mm:ss") & "','" & strRoom & "','" & objRow.ID.Substring(6, 4) & "-01-01','" & strChain & "')", True, False, False))
        Next
        Dim strGuests As String = "", strPhoto As String = ""
        WhenShown(Of frmCheckInEdit)(Sub(f)
                                         ProgramSession.Pump(Function() f.LabelR1.Text.Contains(strRoom))
                                         ' ButtonX3 opens the police-room dialog, whose Button1
                                         ' fills in the guests.
                                         WhenShown(Of frmManIDGARoom)(Sub(dlg) CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty))
                                         CallMember(f, "ButtonX3_Click", f.ButtonX3, EventArgs.Empty)
                                         ' The first guest's name, ID and birth date, then the
                                         ' second guest's name and ID.
                                         strGuests = f.TextBoxM1.Text & "|" & f.TextBoxM2.Text & "|" & f.DateTime1.Value.ToString("yyyy-MM-dd") & "|" & f.TextBoxA1.Text & "|" & f.TextBoxA2.Text
                                         WhenShown(Of frmManIDPhoto)(Sub(dlg)
                                                                         strPhoto = dlg.LabelT1.Text & "|" & dlg.LabelT4.Text & "|" & dlg.LabelT6.Text
                                                                         dlg.Close()
                                                                     End Sub)
                                         ' ButtonP1 opens the photo dialog for the first guest.
                                         CallMember(f, "ButtonP1_Click", f.ButtonP1, EventArgs.Empty)
                                         f.Close()
                                     End Sub, 15000)
        ShowCheckInEdit("", "", strRoom, True, "", False)
        ' The older of the two recent rows, from ten minutes ago, becomes the first guest.
        Assert.Equal("王五|110101198001010012|1980-01-01|赵六|110101199001010013", strGuests)
        Dim blnMask As Boolean = main_ParamList.m_blnGuestDesensitize(0)
        ' Each label is compared with its masked or plain form according to m_blnGuestDesensitize
        ' flags 0, 1 and 3, so the assert holds for either setting.
        Assert.Equal(If(blnMask, "王*王", "王五") & "|" & If(main_ParamList.m_blnGuestDesensitize(1), "1101********012", "110101198001010012") & "|" & If(main_ParamList.m_blnGuestDesensitize(3), "某市某路3号*********", "某市某路3号"), strPhoto)
    End Sub

    <Fact>
    Public Sub SqlFind_is_refused_from_the_version_window_without_its_code()
        Dim frm As frmConfig = Open(Of frmConfig)()
        Dim blnOpened As Boolean
        ProgramSession.Messages.Clear()
        WhenShown(Of frmSysVerNo)(Sub(dlg)
                                      ' A made-up code. Button4 asks to open the SQL window.
                                      dlg.TextBox3.Text = "0000"
                                      CallMember(dlg, "Button4_Click", dlg.Button4, EventArgs.Empty)
                                      blnOpened = Application.OpenForms.OfType(Of frmSqlFind)().Any()
                                      dlg.Close()
                                  End Sub, 10000)
        CallMember(frm, "ButtonX4_Click", frm.ButtonX4, EventArgs.Empty)
        frm.Close()
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("验证码错误"))
        Assert.False(blnOpened)
    End Sub

End Class

' ---- kiosk, rate prices, hourly schemes and pickers
' The kiosk (frmSelfRoomView with its big picture frmSelfRoomViewBig, the guest screen
' frmSelfRoomPhoto), a rate line's day prices (frmRoomRatePriceSet), a rate code for every room type (frmRateRoomTypeAuto, frmRateNameList),
' a room type's hourly schemes (frmRoomTimeEdit), the room board's display settings
' (frmRoomStateViewSet) and the item type picker (frmItemTypeSel), each opened where the program
' opens it.
Partial Public Class SetupTests

    ''' <summary>A room type whose name sorts first, a building and rooms prefix101.. of floor 1; returns the type.</summary>
    Private Shared Function KioskRooms(ByVal strPrefix As String, ByVal intRooms As Integer) As String
        ' A 0 in front of the name makes the type sort first.
        Dim strType As String = "0" & NewName("自")
        AddRoomType(strType, 268)
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        AddRooms(strBuild, strType, strPrefix, 1, 1, intRooms)
        Return strType
    End Function

    ''' <summary>Answers the kiosk's exit password dialog (frmSelfPswd) that the next call opens.</summary>
    Private Shared Sub WhenExitAsked()
        ' Registered before the kiosk's exit button, which opens the password dialog.
        WhenShown(Of frmSelfPswd)(Sub(dlg)
                                      dlg.TextBoxX1.Text = ProgramSession.AdminPassword
                                      dlg.ButtonX1.PerformClick()
                                  End Sub)
    End Sub

    <Fact>
    Public Sub SelfRoomView_shows_a_guest_the_vacant_rooms_of_a_type_with_price_and_photos()
        Dim strPrefix As String = "K" & NewName("")
        Dim strType As String = KioskRooms(strPrefix, 3)
        ' The day price the kiosk shows is the type's Room_PriceS.
        Dim strPrice As String = CDbl(Scalar("SELECT Room_PriceS FROM TR_Room_Type WHERE Room_Type='" & strType & "'")).ToString
        ' a photo of the type where the kiosk looks for them (RoomImages\<type>\)
        Dim strDir As String = IO.Path.Combine(main_ParamList.m_strAppPath, "RoomImages", strType)
        IO.Directory.CreateDirectory(strDir)
        ' A 4 by 4 bitmap as the type's only photo.
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(IO.Path.Combine(strDir, "01.jpg"), Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim strShown As String = "", strBig As String = ""
        WhenShown(Of frmSelfRoomView)(Sub(frm)
                                          ' the type's button, on the page of the type panel where it is
                                          Dim objType As DevComponents.DotNetBar.BaseItem = Nothing
                                          ' The type's button may be on a later page. There are up
                                          ' to 51 tries, each pressing next page, and objType
                                          ' stays Nothing if the button is not found.
                                          For i As Integer = 0 To 50
                                              objType = frm.ItemPanel2.Items.Cast(Of DevComponents.DotNetBar.BaseItem)().FirstOrDefault(Function(it) it.Visible AndAlso Trim(it.Text) = strType)
                                              If objType IsNot Nothing Then Exit For
                                              CallMember(frm, "ButtonT2_Click", frm.ButtonT2, EventArgs.Empty)
                                          Next
                                          CallMember(frm.ItemPanel2, "OnItemClicked", objType)
                                          ' The room count, the first room, the type label and the
                                          ' price label.
                                          strShown = frm.RoomView1.GetCurrentRoomCount & "|" & frm.LabelR1.Text & "|" & frm.LabelR2.Text & "|" & frm.LabelR3.Text
                                          WhenShown(Of frmSelfRoomViewBig)(Sub(big)
                                                                               ' The big view shows the first room, the type and
                                                                               ' one photo.
                                                                               strBig = big.m_strRoomNo & "|" & big.m_strRoomType & "|" & big.ListBox1.Items.Count
                                                                               big.ButtonX1.PerformClick()
                                                                           End Sub)
                                          ' Opens the big view, then exits through the password
                                          ' dialog.
                                          CallMember(frm, "ButtonX2_Click", frm.ButtonX2, EventArgs.Empty)
                                          WhenExitAsked()
                                          CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
                                      End Sub, 30000)
        ProgramSession.OpenFromMenu(GetType(frmSelfRoomView), True)
        ' The photo folder is removed.
        IO.Directory.Delete(strDir, True)
        Assert.Equal("3|" & strPrefix & "101|房型：" & strType & "|当日房价：" & strPrice, strShown)
        Assert.Equal(strPrefix & "101|" & strType & "|1", strBig)
    End Sub

    <Fact>
    Public Sub SelfRoomPhoto_shows_the_room_the_desk_picks_on_the_guest_screen()
        Dim strPrefix As String = "P" & NewName("")
        Dim strType As String = KioskRooms(strPrefix, 1)
        Dim blnOld As Boolean = main_ParamList.m_blnSelfRoomViewRoomNoDoWith
        ' The guest screen takes room numbers only with this flag on. The flag is put back after
        ' the kiosk closes.
        main_ParamList.m_blnSelfRoomViewRoomNoDoWith = True
        Dim strShown As String = ""
        Dim blnOpen As Boolean = False
        WhenShown(Of frmSelfRoomPhoto)(Sub(frm)
                                           ' Waits until the guest screen reports itself open.
                                           ProgramSession.Pump(Function() SelfRoomViewIsOpen())
                                           blnOpen = SelfRoomViewIsOpen()
                                           ' the room board's click on a room (frmRoomStateView) sends its number to the guest screen
                                           SelfRoomViewSendCommd(strPrefix & "101")
                                           ' Waits until the screen shows the room.
                                           ProgramSession.Pump(Function() frm.LabelRoom.Text.Length > 0)
                                           strShown = frm.LabelRoom.Text
                                           WhenExitAsked()
                                           CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
                                       End Sub, 20000)
        ProgramSession.OpenFromMenu(GetType(frmSelfRoomPhoto), True)
        main_ParamList.m_blnSelfRoomViewRoomNoDoWith = blnOld
        Assert.True(blnOpen)
        Assert.StartsWith("房号: " & strPrefix & "101", strShown)
        Assert.Contains("房型: " & strType, strShown)
        ' Closed after the exit.
        Assert.False(SelfRoomViewIsOpen())
    End Sub

    ''' <summary>Adds a rate line through frmRoomRateList's add button (frmRoomRateEdit) and selects it in the open list.</summary>
    Private Shared Function AddRateLine(ByVal frm As frmRoomRateList, ByVal strType As String, ByVal strRate As String, ByVal dblPrice As Double) As ListViewItem
        ' The dialog selects the type, sets the rate name and price, and saves; no remarks are
        ' typed.
        WhenShown(Of frmRoomRateEdit)(Sub(dlg)
                                          For i As Integer = 0 To dlg.ComboTree1.Nodes.Count - 1
                                              If dlg.ComboTree1.Nodes(i).Cells(0).Text = strType Then dlg.ComboTree1.SelectedIndex = i
                                          Next
                                          dlg.TextBox1.Text = strRate
                                          dlg.TextBox3.Text = dblPrice.ToString
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        ' the tab of the rates by room type, and the type's button
        frm.SuperTab1.SelectedTabIndex = 0
        ' Tab 0 and the type's button, so that the list shows the type's rate lines.
        CallMember(frm.ItemPanel1, "OnItemClicked", frm.ItemPanel1.Items.Cast(Of DevComponents.DotNetBar.BaseItem)().First(Function(i) Trim(i.Text) = strType))
        ProgramSession.Pump()
        ' The value is returned through the function name. First throws if the line is missing.
        AddRateLine = frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strRate AndAlso i.SubItems(1).Text = strType)
        AddRateLine.Selected = True
        ProgramSession.Pump()
    End Function

    <Fact>
    Public Sub RoomRatePriceSet_sets_the_day_price_of_a_rate_line_on_the_chosen_weekday_only()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 300)
        Dim strRate As String = NewName("R")
        Dim frm As frmRoomRateList = Open(Of frmRoomRateList)()
        Dim strLine As String = CStr(AddRateLine(frm, strType, strRate, 250).Tag)
        ' a double-click on the first day of the price preview
        Dim itm As RateItem = frm.PanelRate.Controls.OfType(Of RateItem)().First(Function(r) r.Visible AndAlso r.m_datDate.Year > 1900)
        Dim blnRefused As Boolean = False
        Dim datShown As Date
        ' Questions are answered Yes during the double-click, and OK is put back afterwards.
        ProgramSession.MessageAnswer = DialogResult.Yes
        WhenShown(Of frmRoomRatePriceSet)(Sub(dlg)
                                              datShown = dlg.DateTime1.Value.Date
                                              ' an end before the start is refused
                                              dlg.DateTime2.Value = dlg.DateTime1.Value.AddDays(-1)
                                              ' An end one day before the start is refused, and
                                              ' the dialog stays open.
                                              dlg.Button1.PerformClick()
                                              blnRefused = Not dlg.m_blnUpdateFlag AndAlso dlg.Visible
                                              ' two weeks, Sundays only
                                              dlg.DateTime2.Value = dlg.DateTime1.Value.AddDays(13)
                                              ' The start plus 13 days makes fourteen days, which
                                              ' always contain exactly two Sundays. With index 1,
                                              ' only those two days get the price 199.
                                              dlg.ComboBox1.SelectedIndex = 1
                                              dlg.TextBox1.Text = "199"
                                              dlg.Button1.PerformClick()
                                          End Sub, 10000)
        Try
            CallMember(frm, "RateItem1_MyDoubleClick", itm, EventArgs.Empty)
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        frm.Close()
        Assert.Equal(itm.m_datDate.Date, datShown)
        Assert.True(blnRefused)
        Dim lds As DataSet = GetDateSet("SELECT RateDay,RatePrice FROM TR_Room_Rate_Day WHERE RateListNo=" & strLine, False, False)
        Assert.Equal(2, lds.Tables(0).Rows.Count)
        Assert.All(lds.Tables(0).Rows.Cast(Of DataRow)(), Sub(r)
                                                             Assert.Equal(DayOfWeek.Sunday, CDate(r("RateDay")).DayOfWeek)
                                                             Assert.Equal(199.0, CDbl(r("RatePrice")))
                                                         End Sub)
    End Sub

    <Fact>
    Public Sub RateRoomTypeAuto_replaces_the_picked_rate_codes_prices_by_the_rack_price_at_the_percentage()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 400)
        ' The rack price as stored: 400.
        Dim dblRack As Double = CDbl(Scalar("SELECT Room_Price FROM TR_Room_Type WHERE Room_Type='" & strType & "'"))
        ' a rate code (no form of the program enters one)
        Dim strRate As String = NewName("A")
        ' The rate code is inserted directly, with the text 周末价.
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Item_Type,Item_Name,Item_Text,Chain_No) VALUES('房价代码','" & strRate & "','周末价','" & main_ParamList.m_strCurrentChainNo & "')", True, False, False))
        Dim frm As frmRoomRateList = Open(Of frmRoomRateList)()
        ' the code's earlier price of the type, which the dialog says it replaces
        AddRateLine(frm, strType, strRate, 111)
        ProgramSession.MessageAnswer = DialogResult.Yes
        WhenShown(Of frmRateRoomTypeAuto)(Sub(dlg)
                                              ' ButtonX1 opens frmRateNameList, where the code is
                                              ' picked. Then 80 per cent is set and applied.
                                              WhenShown(Of frmRateNameList)(Sub(lst)
                                                                                lst.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strRate).Selected = True
                                                                                lst.Button1.PerformClick()
                                                                            End Sub)
                                              CallMember(dlg, "ButtonX1_Click", dlg.ButtonX1, EventArgs.Empty)
                                              dlg.ComboBox2.Text = "80"
                                              dlg.Button1.PerformClick()
                                          End Sub, 15000)
        Try
            CallMember(frm, "ButtonX7_Click", frm.ButtonX7, EventArgs.Empty)
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        frm.Close()
        Dim lds As DataSet = GetDateSet("SELECT RatePrice,Remarks FROM TR_Room_Rate_List WHERE RateName='" & strRate & "' AND Room_Type='" & strType & "'", False, False)
        ' Still one line, so it was replaced rather than added: 400 × 0.8 = 320, rounded to two
        ' places. Its Remarks are the code's text, 周末价.
        Assert.Equal(1, lds.Tables(0).Rows.Count)
        Assert.Equal(Math.Round(dblRack * 0.8, 2), CDbl(lds.Tables(0).Rows(0)("RatePrice")))
        Assert.Equal("周末价", CStr(lds.Tables(0).Rows(0)("Remarks")))
    End Sub

    <Fact>
    Public Sub RoomTimeEdit_adds_an_hourly_scheme_to_the_room_type_being_edited()
        Dim strType As String = NewName("型")
        Dim intType As Integer = AddRoomType(strType, 180)
        Dim frm As frmRoomType = Open(Of frmRoomType)()
        ' The type is selected, and ButtonX2 opens its edit dialog.
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strType).Selected = True
        Dim strShownType As String = "", strListed As String = ""
        WhenShown(Of frmRoomTypeEdit)(Sub(dlg)
                                          ' Inside the edit dialog, ButtonX1 opens
                                          ' frmRoomTimeEdit, which shows the type's name. The
                                          ' scheme gets its name, price 68, 3 hours and 20 extra.
                                          WhenShown(Of frmRoomTimeEdit)(Sub(t)
                                                                            strShownType = t.TextBoxX1.Text
                                                                            t.TextBoxX2.Text = "午休's"
                                                                            t.TextBoxX3.Text = "68"
                                                                            t.TextBoxX4.Text = "3"
                                                                            t.TextBoxX5.Text = "20"
                                                                            t.Button1.PerformClick()
                                                                        End Sub)
                                          CallMember(dlg, "ButtonX1_Click", dlg.ButtonX1, EventArgs.Empty)
                                          strListed = String.Join(",", dlg.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                                          dlg.Close()
                                      End Sub, 15000)
        frm.ButtonX2.PerformClick()
        frm.Close()
        Assert.Equal(strType, strShownType)
        Assert.Equal("午休's", strListed)
        Dim lds As DataSet = GetDateSet("SELECT Time_HourPrice,Time_HourNum,Time_HourAdd FROM TR_Room_Type_Time WHERE TypeListNo=" & intType, False, False)
        ' The stored values, as text of doubles: 68|3|20.
        Assert.Equal("68|3|20", String.Join("|", lds.Tables(0).Rows(0).ItemArray.Select(Function(v) CDbl(v).ToString)))
    End Sub

    <Fact>
    Public Sub RoomStateViewSet_keeps_the_room_size_within_its_bounds_saves_it_and_the_board_takes_it()
        Dim strType As String = NewName("型")
        AddRoomType(strType, 200)
        Dim strBuild As String = NewName("楼")
        AddBuilding(strBuild)
        Dim strPrefix As String = "V" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString
        AddRooms(strBuild, strType, strPrefix, 1, 1, 1)
        Dim frm As frmRoomStateView = CType(ProgramSession.OpenFromMenu(GetType(frmRoomStateView)), frmRoomStateView)
        CallMember(frm, "frmRoomStateView_Deactivate", frm, EventArgs.Empty)
        Dim strNames() As String = {"房态图中单元格高度", "房态图中单元格宽度", "房态图中单元格列间距", "房态图中单元格行间距"}
        Dim intOld() As Integer = {main_ParamList.m_intRoomSuitHeight, main_ParamList.m_intRoomSuitWidth, main_ParamList.m_intRoomSuitColSpace, main_ParamList.m_intRoomSuitRowSpace}
        ' below the dialog's smallest height and above its largest width: it keeps them to 10 and 1000
        WhenShown(Of frmRoomStateViewSet)(Sub(dlg)
                                              ' Height 5, width 1500, column spacing -3, row
                                              ' spacing 7. The dialog keeps them to 10, 1000, 0
                                              ' and 7.
                                              dlg.CheckBoxItem17.Checked = False
                                              dlg.TextBoxItem1.Text = "5"
                                              dlg.TextBoxItem2.Text = "1500"
                                              dlg.TextBoxItem3.Text = "-3"
                                              dlg.TextBoxItem4.Text = "7"
                                              CallMember(dlg, "ButtonX1_Click", dlg.ButtonX1, EventArgs.Empty)
                                          End Sub, 10000)
        ' Opens the settings dialog from the board.
        CallMember(frm, "ButtonT4_Click", Nothing, EventArgs.Empty)
        Dim strSaved As String = String.Join("|", strNames.Select(Function(n) CStr(Scalar("SELECT Item_Value FROM TR_Config WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND Item_Name='" & n & "'"))))
        Dim strInUse As String = main_ParamList.m_intRoomSuitHeight & "|" & main_ParamList.m_intRoomSuitWidth & "|" & main_ParamList.m_intRoomSuitColSpace & "|" & main_ParamList.m_intRoomSuitRowSpace
        ' The room's tile on the board takes width 1000 and height 10.
        Dim objTile As RoomSuit = frm.RoomView1.Controls.OfType(Of RoomSuit)().First(Function(s) s.Visible AndAlso s.m_strRoomNo = strPrefix & "101")
        Dim strTile As String = objTile.Width & "x" & objTile.Height
        frm.Close()
        ' the board's sizes as they were, for the other tests
        main_ParamList.m_intRoomSuitHeight = intOld(0)
        main_ParamList.m_intRoomSuitWidth = intOld(1)
        main_ParamList.m_intRoomSuitColSpace = intOld(2)
        main_ParamList.m_intRoomSuitRowSpace = intOld(3)
        ' Restored before the asserts, so a failed assert does not leave the board's sizes changed
        ' for the facts that follow.
        For i As Integer = 0 To 3
            main_ParamList.SaveTRConfigItemToDB(strNames(i), intOld(i).ToString)
        Next
        Assert.Equal("10|1000|0|7", strSaved)
        Assert.Equal(strSaved, strInUse)
        Assert.Equal("1000x10", strTile)
    End Sub

    <Fact>
    Public Sub ItemTypeSel_moves_an_item_to_the_type_picked_from_the_item_editor()
        Dim strType1 As String = NewName("类"), strType2 As String = NewName("类"), strItem As String = NewName("茶")
        Dim frm As frmItemList = Open(Of frmItemList)()
        For Each strType As String In {strType1, strType2}
            WhenShown(Of frmItemTypeEdit)(Sub(dlg)
                                              dlg.TextBox1.Text = strType
                                              dlg.Button1.PerformClick()
                                          End Sub)
            frm.ButtonX1.PerformClick()
            ProgramSession.Pump()
        Next
        ' The item is saved under the first type.
        frm.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strType1).Selected = True
        WhenShown(Of frmItemListEdit)(Sub(dlg)
                                          dlg.TextBoxX1.Text = strItem.Substring(2)
                                          dlg.TextBoxX2.Text = strItem
                                          dlg.ComboBoxEx2.Text = "壶"
                                          dlg.TextBoxX6.Text = "30"
                                          dlg.Button1.PerformClick()
                                      End Sub)
        frm.ButtonT1.PerformClick()
        ProgramSession.Pump()
        ' The item's row is found by any column showing its name.
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(s) s.Text = strItem)).Selected = True
        Dim strListed As String = ""
        WhenShown(Of frmItemListEdit)(Sub(dlg)
                                          ' Inside the item editor, ButtonX2 opens the type
                                          ' picker. The picker is filtered to the second type, its
                                          ' row is read from column 1, and Button2 picks it.
                                          WhenShown(Of frmItemTypeSel)(Sub(sel)
                                                                           sel.TextBox1.Text = strType2
                                                                           CallMember(sel, "Button0_Click", sel.Button0, EventArgs.Empty)
                                                                           strListed = String.Join(",", sel.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                                                                           CallMember(sel, "Button2_Click", sel.Button2, EventArgs.Empty)
                                                                       End Sub)
                                          CallMember(dlg, "ButtonX2_Click", dlg.ButtonX2, EventArgs.Empty)
                                          ' the editor is cancelled: the type was written when it was picked
                                          dlg.Close()
                                      End Sub, 15000)
        frm.ButtonT2.PerformClick()
        frm.Close()
        Assert.Equal(strType2, strListed)
        ' The item's TypeListNo is now the second type's ListNo.
        Assert.Equal(CLng(Scalar("SELECT ListNo FROM TR_Item_Type WHERE Item_Type='" & strType2 & "'")), CLng(Scalar("SELECT TypeListNo FROM TR_Item_List WHERE Item_Name='" & strItem & "'")))
    End Sub

    <Fact>
    Public Sub RoomInform_gives_two_ticked_rooms_a_lock_prefix_a_type_and_an_attribute_that_the_card_and_the_board_read()
        Dim strType As String = NewName("型"), strType2 As String = NewName("型"), strAttr As String = NewName("景"), strBuild As String = NewName("楼")
        AddRoomType(strType, 200)
        Dim intType2 As Integer = AddRoomType(strType2, 260)
        AddBuilding(strBuild)
        Dim strPrefix As String = "P" & Now.ToString("mmss") & (m_intSeq Mod 10).ToString
        ' Six rooms, prefix101 to prefix106.
        AddRooms(strBuild, strType, strPrefix, 1, 1, 6)
        ' the attribute: a basic code of the kind 客房属性 (基础信息设置)
        WhenShown(Of frmBasicType)(Sub(frm)
                                       ClickItem(frm.ItemPanel1.Items.Cast(Of DevComponents.DotNetBar.BaseItem)().First(Function(i) i.Text = "客房属性"))
                                       WhenShown(Of frmBasicTypeEdit)(Sub(dlg)
                                                                          dlg.TextBoxX3.Text = strAttr
                                                                          dlg.Button1.PerformClick()
                                                                      End Sub)
                                       ClickItem(frm.ButtonItem1)
                                       frm.Close()
                                   End Sub)
        ProgramSession.OpenFromMenu(GetType(frmBasicType), True)
        ' 客房信息设置 from the 系统设置 menu: rooms 102 and 105 ticked, then three batch changes
        Dim frmM As frmMain = HotelRoomT6.My.MyProject.Forms.frmMain
        ' The menu item is clicked on the program's main form. The room list opens as an MDI
        ' child.
        frmM.MenuStrip1.Items.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = "系统设置").DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = "客房信息设置").PerformClick()
        ProgramSession.Pump()
        Dim frmList As frmRoomInform = main_Form.MdiChildren.OfType(Of frmRoomInform)().First()
        For Each itm As ListViewItem In frmList.ListView1.Items
            ' Only 102 and 105 are ticked.
            itm.Checked = (itm.Text = strPrefix & "102" OrElse itm.Text = strPrefix & "105")
        Next
        ProgramSession.Messages.Clear()
        ' Three batch changes chosen by ComboBox1 index. Each dialog is filled with all three
        ' values and saved, and with index 5 a save with the attribute empty comes first.
        For Each intDo As Integer In {3, 0, 5}
            Dim intSel As Integer = intDo
            WhenShown(Of frmRoomInformSet)(Sub(dlg)
                                               dlg.ComboBox1.SelectedIndex = intSel
                                               ' an attribute left empty is refused
                                               If intSel = 5 Then dlg.Button1.PerformClick()
                                               dlg.TextBoxItem1.Text = "L"
                                               dlg.ComboBox2.Text = intType2 & "|" & strType2
                                               dlg.ComboBox3.Text = strAttr
                                               dlg.Button1.PerformClick()
                                           End Sub)
            frmList.ButtonX1.PerformClick()
        Next
        ' The row of 105 shows its number, building and new type, then its lock number L plus the
        ' room, and the attribute.
        Dim strRow As String = String.Join("|", frmList.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strPrefix & "105").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(t) t.Text))
        frmList.Close()
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("请选择客房属性"))
        Assert.Equal(strPrefix & "105|" & strBuild & "|" & strType2 & "|1|0||L" & strPrefix & "105||" & strAttr, strRow)
        ' Both ticked rooms have the second type, the attribute, and the lock number L plus the
        ' room.
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_Inform WHERE Room_No LIKE '" & strPrefix & "%' AND TypeListNo=" & intType2 & " AND RoomText='" & strAttr & "' AND Room_LockNo='L'+Room_No")))
        ' a guest card of room 105 (制宾客卡) carries its new lock number
        Dim dlgMake As New frmLockReader With {.m_strOrderNo = "", .m_strRoomNo = "", .m_strBListNo = ""}
        dlgMake.Show()
        ProgramSession.Pump(Function() Not dlgMake.Timer1.Enabled)
        dlgMake.TextBox1.Text = strPrefix & "105"
        dlgMake.Button1.PerformClick()
        ProgramSession.Pump()
        dlgMake.Close()
        ' The card carries the new lock number.
        Assert.Contains("LockNo=L" & strPrefix & "105", IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LockCard.txt")))
        ' the board's 客房属性查询 with the attribute ticked shows just the two rooms
        For Each frmOld As frmRoomStateView In main_Form.MdiChildren.OfType(Of frmRoomStateView)().ToList()
            frmOld.Close()
        Next
        Dim frmBoard As frmRoomStateView = CType(ProgramSession.OpenFromMenu(GetType(frmRoomStateView)), frmRoomStateView)
        CallMember(frmBoard, "frmRoomStateView_Deactivate", frmBoard, EventArgs.Empty)
        ' ButtonT0 opens the board's attribute query.
        ClickItem(frmBoard.ButtonT0)
        frmBoard.ListViewRP.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strAttr).Checked = True
        frmBoard.ButtonRP2.PerformClick()
        Dim strShown As String = frmBoard.RoomView1.GetCurrentRoomCount & "|" & frmBoard.RoomView1.FindRoomNo(strPrefix & "102") & "|" & frmBoard.RoomView1.FindRoomNo(strPrefix & "105")
        frmBoard.Close()
        ' Two rooms are shown, and both 102 and 105 are found.
        Assert.Equal("2|True|True", strShown)
    End Sub

End Class
