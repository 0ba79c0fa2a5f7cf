''' <summary>
''' Loads rate codes from the basic-item table into a two-column list of name and remark text. The
''' user confirms a row with the first button, F1, Enter or a double-click, or leaves with the
''' second button or Escape. The caller reads the choice from the public fields after the form
''' closes. Before showing the form, the caller can set m_strSelRateName to preselect a row and
''' m_blnRateNameFlag to narrow the list.
''' </summary>
Public Class frmRateNameList


    ''' <summary>
    ''' True only after a row is confirmed; Load resets it to False, so closing the form any other
    ''' way leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Read during loading to preselect the matching row, then overwritten with the confirmed name.
    ''' </summary>
    Public m_strSelRateName As String = ""
    Public m_strSelRemarks As String = ""
    ''' <summary>
    ''' When True, the list keeps only codes that appear in the current chain's rate list with
    ''' NoShow 0 or null.
    ''' </summary>
    Public m_blnRateNameFlag As Boolean = False

    

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_Renamed
        If ListView1.Items.Count > 0 Then
            ' Blocks a second confirm while the form is closing, for example a double-click
            ' followed by Enter.
            If Button1.Enabled = False Then Exit Sub
            Button1.Enabled = False
            If ListView1.SelectedItems.Count > 0 Then
                m_strSelRateName = Trim(ListView1.SelectedItems(0).Text)
                m_strSelRemarks = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
        End If
        ' Reached when the list is empty or no row is selected, so the form stays open for another
        ' try.
        Button1.Enabled = True
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRateNameList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If

        End If
    End Sub

    Private Sub frmRateNameList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_strSelRemarks = ""
        RefreshRoomRateList()
        ' Set after the refresh so that nothing during loading counts as a confirmed choice.
        m_blnUpdateFlag = False
    End Sub
    Private Sub RefreshRoomRateList()
        On Error GoTo err_Renamed
        Dim lng_Renamed As Integer
        Dim lngMaxRowNum As Long
        Dim lngLoopCount As Long
        Dim strRateName As String
        Dim li As ListViewItem
        lng_Renamed = 0
        ' The current selection index is kept as the row to reselect. On first load the list is
        ' empty, so the index stays 0 and the first row is chosen.
        If ListView1.SelectedItems.Count > 0 Then
            lng_Renamed = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        If Me.m_blnRateNameFlag = True Then '''表示只显示已建好的房价的标准房价
            ' Codes with an empty Chain_No are shared by all chains. Single quotes in the chain
            ' number are doubled so they stay inside the SQL literal.
            sqlstr = "SELECT Item_Name,Item_Text FROM TR_Basic_Item WHERE Item_Type='房价代码' And (Chain_No='' Or Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
            sqlstr = sqlstr & " And Item_Name IN(SELECT DISTINCT RateName FROM TR_Room_Rate_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And (NoShow=0 Or NoShow IS NULL))"
        Else
            sqlstr = "SELECT Item_Name,Item_Text FROM TR_Basic_Item WHERE Item_Type='房价代码' And (Chain_No='' Or Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngMaxRowNum = mds.Tables(0).Rows.Count
                If lngMaxRowNum > 0 Then
                    ' Turns the row count into the last index, so 4 rows loop from 0 to 3.
                    lngMaxRowNum = lngMaxRowNum - 1
                    For lngLoopCount = 0 To lngMaxRowNum
                        li = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoopCount).Item("Item_Name")) Then
                            strRateName = Trim(mds.Tables(0).Rows(lngLoopCount).Item("Item_Name"))
                            li.Text = strRateName
                        Else
                            strRateName = ""
                            ' A blank text keeps the row visible, while strRateName stays empty so
                            ' it never matches a preselected name.
                            li.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoopCount).Item("Item_Text")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoopCount).Item("Item_Text")))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(li)
                        ' A name match overrides the saved index; if several rows match, the last
                        ' one wins.
                        If Me.m_strSelRateName.Length > 0 Then
                            If Me.m_strSelRateName = strRateName Then
                                lng_Renamed = ListView1.Items.Count - 1
                            End If
                        End If
                    Next

                End If
            End If
            mds.Clear()
        End If
        ' If the saved index is past the end of the refreshed list, no row is selected.
        If ListView1.Items.Count > lng_Renamed Then
            ListView1.Items.Item(lng_Renamed).Selected = True
        End If

        li = Nothing
        Exit Sub
err_Renamed:
        li = Nothing
        Err.Clear()
    End Sub


   
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Button1.Enabled = True Then
            Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter confirms the same way a double-click does, but only while the confirm button is
    ''' enabled.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
       
    End Sub
End Class
