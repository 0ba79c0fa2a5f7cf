' Fills the booking-room edit form's drop-down lists and defaults when it loads. The Load handler
' runs three steps in order: InitControl adds fixed gender, breakfast and count choices and sizes
' the photo controls; InitBasicItem fills the nationality, ethnicity and ID-type lists from
' TR_Basic_Item; then the room details for the order are shown. Both init methods clear any error
' and exit silently.
Imports DevComponents.Editors
Partial Public Class frmBookRoomEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '外键

    Private Sub frmBookRoomEdit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Raised before any control is filled.
        m_blnIsFristRef = True

        ' An empty m_strBListNo becomes "0" before the init steps run, so they never see an empty
        ' value.
        If m_strBListNo = "" Then
            m_strBListNo = "0"
        End If
        '初始化窗体控件
        InitControl()
        '初始化基本条件
        InitBasicItem()
        '按照OrderNo显示客房信息
        InitOrderBillRoomInform()
        ' Cleared last, after every init step has set control text, so the form starts out marked
        ' unmodified.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Each of the three gender lists (main guest, A and B) gets a blank entry first so the field
    ''' can be left empty, and defaults to 男.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo ErrHand
        Dim I As Integer
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("男")
        ComboBox1.Items.Add("女")
        ComboBox1.Text = "男"
        ComboBoxA1.Items.Add("")
        ComboBoxA1.Items.Add("男")
        ComboBoxA1.Items.Add("女")
        ComboBoxA1.Text = "男"
        ComboBoxB1.Items.Add("")
        ComboBoxB1.Items.Add("男")
        ComboBoxB1.Items.Add("女")
        ComboBoxB1.Text = "男"
        ' One pass fills both lists; for example, I = 3 adds "3早餐" and "3", while I = 0 adds 无早餐
        ' instead of "0早餐".
        For I = 0 To 9
            If I = 0 Then
                Me.ComboBox8.Items.Add("无早餐")
            Else
                Me.ComboBox8.Items.Add(Trim(I.ToString) & "早餐")
            End If
            Me.ComboBox6.Items.Add(Trim(I.ToString))
        Next
        Me.ComboBox6.Text = "1"
        Me.ComboBox8.Text = "无早餐"
        ' With photo saving on, each text box narrows (192 to 146 for the main guest) to leave
        ' room for the visible photo buttons.
        If main_ParamList.m_blnSaveManPhotoToDB Then
            Me.TextBoxM2.Width = 146
            Me.TextBoxA2.Width = 140
            Me.TextBoxB2.Width = 140
            Me.ButtonP1.Visible = True
            Me.ButtonP2.Visible = True
            Me.ButtonP3.Visible = True
        Else
            Me.TextBoxM2.Width = 192
            Me.TextBoxA2.Width = 187
            Me.TextBoxB2.Width = 187
            Me.ButtonP1.Visible = False
            Me.ButtonP2.Visible = False
            Me.ButtonP3.Visible = False
        End If
        Exit Sub
' Any error jumps here and is cleared, so the remaining steps are skipped without notice.
ErrHand:
        Err.Clear()

    End Sub


    Private Sub InitBasicItem()
        On Error GoTo ErrHand

        Dim I As Integer
        Dim strItemType As String
        Dim strItem As String

        Me.ComboBox3.Items.Clear()
        Me.ComboBox4.Items.Clear()
        Me.ComboBox5.Items.Clear()

        Me.ComboBoxA2.Items.Clear()
        Me.ComboBoxB2.Items.Clear()

        Me.ComboBoxA3.Items.Clear()
        Me.ComboBoxB3.Items.Clear()

        ' Lists are emptied first, so a repeat call does not duplicate entries; the blank first
        ' entry allows no choice.
        Me.ComboBox3.Items.Add("")
        Me.ComboBox4.Items.Add("")
        Me.ComboBox5.Items.Add("")
        Me.ComboBoxA2.Items.Add("")
        Me.ComboBoxB2.Items.Add("")

        Me.ComboBoxA3.Items.Add("")
        Me.ComboBoxB3.Items.Add("")

        ' Quotes in the chain number are doubled; rows for the current chain and shared rows with
        ' an empty Chain_No are both read.
        sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE " _
        & "(Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='') AND " _
        & "(Item_Type='国籍' OR Item_Type='民族' OR Item_Type='证件类型' OR Item_Type='预订方式' OR Item_Type='营销员')"
        ' Sorting by type, then OrderNo, then name puts each list's entries in their configured
        ' order.
        sqlstr = sqlstr & " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngReccount As Integer = mds.Tables(0).Rows.Count
                If lngReccount > 0 Then
                    For I = 0 To lngReccount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Type")) Then
                            strItemType = Trim(CType(mds.Tables(0).Rows(I).Item("Item_Type"), String))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) Then
                            strItem = Trim(CType(mds.Tables(0).Rows(I).Item("Item_Name"), String))
                        Else
                            strItem = ""
                        End If
                        ' The ethnicity and ID-type lists for guests A and B get the same items as
                        ' the main lists; types with no Case add nothing.
                        Select Case strItemType
                            Case "国籍"
                                Me.ComboBox3.Items.Add(strItem)
                            Case "民族"
                                Me.ComboBox4.Items.Add(strItem)
                                Me.ComboBoxA3.Items.Add(strItem)
                                Me.ComboBoxB3.Items.Add(strItem)
                            Case "证件类型"
                                Me.ComboBox5.Items.Add(strItem)
                                Me.ComboBoxA2.Items.Add(strItem)
                                Me.ComboBoxB2.Items.Add(strItem)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Defaults are set only after the lists are filled, and they are set even when the query
        ' returned no rows.
        Me.ComboBox3.Text = "中国"
        Me.ComboBox4.Text = "汉族"
        Me.ComboBox5.Text = "身份证"
        Me.ComboBoxA2.Text = "身份证"
        Me.ComboBoxB2.Text = "身份证"
        Exit Sub
ErrHand:
        Err.Clear()

    End Sub

End Class
