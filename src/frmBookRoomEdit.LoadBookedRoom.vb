' Loads one booked-room list entry from the database into this edit form: the main guest, two
' companions, request time, remarks and breakfast count. The single procedure runs a join query
' keyed by m_strBListNo, records the database server's clock in m_datServerTime, and copies each
' column of the first returned row into its control. When the query returns a table with no rows,
' the guest, companion and breakfast fields are reset instead. Any runtime error jumps to the
' error label and is cleared silently, so fields set before the failing step keep their new values
' and later ones keep their old ones.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class frmBookRoomEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Requires m_strBListNo to hold the list number before it is called. The caller learns nothing
    ''' about success: on error or on a missing dataset the procedure simply returns.
    ''' </summary>
    Private Sub InitOrderBillRoomInform()
    ' Every error from here on, including a failed query or a bad value in a date picker, goes to
    ' ErrorTag, which discards it.
    On Error GoTo ErrorTag
        ' Val(Trim(...)) turns the list number into a number before it is joined into the SQL, so
        ' the WHERE clause always ends in a number. For example, " 12 " gives 12, "12abc" gives 12
        ' and "abc" gives 0. The inner join means a list row whose Order_No has no match in
        ' TR_Order_Inform returns nothing. GETDATE() adds the server time as an extra column on
        ' every row.
        sqlstr = "SELECT a.*,GETDATE() AS ServerTime FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.ListNo=" & CStr(Val(Trim(m_strBListNo)))
        ' Empties the dataset left by an earlier call before a new one is assigned. On the first
        ' call mds is Nothing, so this step is skipped.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        ' The result can be Nothing, which is why the following checks run before any row is read.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only row 0 is read; any further rows are ignored. If mds is Nothing or has no
                ' tables, neither branch runs and every control keeps its previous contents.
                If mds.Tables(0).Rows.Count > 0 Then
                    '服务器时间
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        ' The time comes from the server rather than the local clock. A null value
                        ' leaves the previous m_datServerTime unchanged.
                        m_datServerTime = mds.Tables(0).Rows(0).Item("ServerTime")
                    End If
                    '要求时间
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomBorrowTemp")) Then
                        TextBoxM10.Text = Trim(mds.Tables(0).Rows(0).Item("RoomBorrowTemp"))
                    Else
                        TextBoxM10.Text = ""
                    End If

                    '备注
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBoxM11.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBoxM11.Text = ""
                    End If

                    ' Fills ListView2 for the same list number through frmBookRoom1. It runs after
                    ' the request-time and remarks fields but before the guest fields, so an error
                    ' raised inside it leaves every guest field below unset.
                    Call frmBookRoom1.ListSomeRoomStyleGuestInform(ListView2, Me.m_strBListNo)

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                        ' Microsoft.VisualBasic.Trim is the same function that the other fields
                        ' call as plain Trim.
                        TextBoxM1.Text = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                    Else
                        TextBoxM1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Sex")) Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Sex"))
                    Else
                        ComboBox1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Count")) Then
                        ' ToString is used because the count column may be numeric. For example, 3
                        ' becomes "3".
                        ComboBox6.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Count").ToString)
                    Else
                        ComboBox6.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Nationality")) Then
                        ComboBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Nationality"))
                    Else
                        ComboBox3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Nation")) Then
                        ComboBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Nation"))
                    Else
                        ComboBox4.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDType")) Then
                        ComboBox5.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDType"))
                    Else
                        ComboBox5.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDNo")) Then
                        TextBoxM2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDNo"))
                    Else
                        TextBoxM2.Text = ""
                    End If

                    ' The date pickers have no Else branch. A null birth date keeps whatever date
                    ' the picker already showed, whereas the text fields are blanked.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Borth")) Then
                        DateTime1.Value = mds.Tables(0).Rows(0).Item("Man_Borth")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Area")) Then
                        TextBoxM3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Area"))
                    Else
                        TextBoxM3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Address")) Then
                        TextBoxM5.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Address"))
                    Else
                        TextBoxM5.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Company")) Then
                        TextBoxM6.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Company"))
                    Else
                        TextBoxM6.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Reason")) Then
                        TextBoxM7.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Reason"))
                    Else
                        TextBoxM7.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_From")) Then
                        TextBoxM8.Text = Trim(mds.Tables(0).Rows(0).Item("Man_From"))
                    Else
                        TextBoxM8.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_To")) Then
                        TextBoxM9.Text = Trim(mds.Tables(0).Rows(0).Item("Man_To"))
                    Else
                        TextBoxM9.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_TelNo")) Then
                        TextBoxM4.Text = Trim(mds.Tables(0).Rows(0).Item("Man_TelNo"))
                    Else
                        TextBoxM4.Text = ""
                    End If

                    '同住人A1
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_NameA")) Then
                        TextBoxA1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_NameA"))
                    Else
                        TextBoxA1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_SexA")) Then
                        ComboBoxA1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_SexA"))
                    Else
                        ComboBoxA1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_BorthA")) Then
                        DateTimeA.Value = mds.Tables(0).Rows(0).Item("Man_BorthA")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDTypeA")) Then
                        ' The value is added to the item list before Text is set, so it appears in
                        ' the drop-down even if it was not one of the preset choices. The list is
                        ' not cleared here, so each call adds the value again.
                        ComboBoxA2.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Man_IDTypeA")))
                        ComboBoxA2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDTypeA"))
                    Else
                        ComboBoxA2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDNoA")) Then
                        TextBoxA2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDNoA"))
                    Else
                        TextBoxA2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_AddressA")) Then
                        TextBoxA3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_AddressA"))
                    Else
                        TextBoxA3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_TelNoA")) Then
                        TextBoxA4.Text = Trim(mds.Tables(0).Rows(0).Item("Man_TelNoA"))
                    Else
                        TextBoxA4.Text = ""
                    End If

                    ' The nationality follows the same add-then-select pattern as the ID type
                    ' above, and the same pattern is repeated for the second companion.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_NationA")) Then
                        ComboBoxA3.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Man_NationA")))
                        ComboBoxA3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_NationA"))
                    Else
                        ComboBoxA3.Text = ""
                    End If

                    '同住人B1
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_NameB")) Then
                        TextBoxB1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_NameB"))
                    Else
                        TextBoxB1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_SexB")) Then
                        ComboBoxB1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_SexB"))
                    Else
                        ComboBoxB1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_BorthB")) Then
                        ' As with the other pickers, a null date here leaves DateTimeB at its
                        ' previous value.
                        DateTimeB.Value = mds.Tables(0).Rows(0).Item("Man_BorthB")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDTypeB")) Then
                        ComboBoxB2.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Man_IDTypeB")))
                        ComboBoxB2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDTypeB"))
                    Else
                        ComboBoxB2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDNoB")) Then
                        TextBoxB2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDNoB"))
                    Else
                        TextBoxB2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_AddressB")) Then
                        TextBoxB3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_AddressB"))
                    Else
                        TextBoxB3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_TelNoB")) Then
                        TextBoxB4.Text = Trim(mds.Tables(0).Rows(0).Item("Man_TelNoB"))
                    Else
                        TextBoxB4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_NationB")) Then
                        ComboBoxB3.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Man_NationB")))
                        ComboBoxB3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_NationB"))
                    Else
                        ComboBoxB3.Text = ""
                    End If

                    ' A null Breakfast value leaves ComboBox8 as it was. A positive value is shown
                    ' as a count followed by the breakfast label. For example, 2 gives "2早餐". Zero
                    ' or a negative value selects "无早餐".
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Breakfast")) Then
                        If mds.Tables(0).Rows(0).Item("Breakfast") > 0 Then
                            ComboBox8.Text = Trim(mds.Tables(0).Rows(0).Item("Breakfast").ToString) & "早餐"
                        Else
                            ComboBox8.Text = "无早餐"
                        End If
                    End If
                Else
                    ' Reached only when the table exists but holds no rows. The text and combo
                    ' fields are blanked, but the three date pickers, ListView2 and
                    ' m_datServerTime are left untouched. The companion ID-type and nationality
                    ' combos keep any items added on earlier calls.
                    TextBoxM10.Text = ""
                    TextBoxM11.Text = ""

                    TextBoxM1.Text = ""
                    ComboBox1.Text = ""
                    ComboBox6.Text = ""
                    ComboBox3.Text = ""
                    ComboBox4.Text = ""
                    ComboBox5.Text = ""
                    TextBoxM2.Text = ""
                    TextBoxM3.Text = ""
                    TextBoxM4.Text = ""
                    TextBoxM5.Text = ""
                    TextBoxM6.Text = ""
                    TextBoxM7.Text = ""
                    TextBoxM8.Text = ""
                    TextBoxM9.Text = ""

                    '同住人
                    TextBoxA1.Text = ""
                    ComboBoxA1.Text = ""
                    ComboBoxA2.Text = ""
                    TextBoxA2.Text = ""
                    TextBoxA3.Text = ""
                    TextBoxA4.Text = ""

                    TextBoxB1.Text = ""
                    ComboBoxB1.Text = ""
                    ComboBoxB2.Text = ""
                    TextBoxB2.Text = ""
                    TextBoxB3.Text = ""
                    TextBoxB4.Text = ""

                    ' This reset matches the label used above for a breakfast count of zero.
                    ComboBox8.Text = "无早餐"
                End If
            End If
        End If
        ' Stops the normal path from falling through into the error handler.
        Exit Sub
ErrorTag:
        ' The error is discarded with no message or logging, and the procedure then ends.
        Err.Clear()
    End Sub

End Class
