''' <summary>
''' Lets the user add or edit one row of TR_LendOut_Item, scoped to the current chain, and save it.
''' The caller sets m_blnNewFlag, and m_strListNo when editing, before the form loads. Load clears
''' the fields and, when editing, fills them from the stored row. TextBoxX1's TextChanged handler
''' keeps TextBoxX5 in step with the name, except while Load is still running. SaveItem checks the
''' name, rejects a name already used in the chain, then runs an insert or update and logs it;
''' m_blnUpdateFlag is True after closing only when that save succeeded.
''' </summary>
Public Class frmLendOutItemEdit
    ''' <summary>
    ''' Load resets this to False and Button1_Click sets it to True after SaveItem succeeds, so it
    ''' tells whether anything was written once the form has closed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Chooses both whether Load fills the fields and whether SaveItem inserts or updates.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Key of the row being edited; it is placed unquoted into the WHERE clauses of both the select
    ''' and the update.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Name as it stood once Load finished; SaveItem uses it to skip the duplicate check when the
    ''' name is unchanged and to word the change log.
    ''' </summary>
    Private m_strOldItemName As String
    ''' <summary>
    ''' Stays True until Load has filled the fields, so the TextChanged events raised while
    ''' TextBoxX1 is cleared and filled do not overwrite the ItemSpell read from the database.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' If the save fails, the form stays open so the user can correct the input.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

    Private Sub frmLendOutItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F1 acts like Button1 only while it is enabled; Escape acts like Button2 and closes
        ' without saving.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If


    End Sub

    Private Sub frmLendOutItemEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetFormIcon(Me)

        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        CheckBoxX1.Checked = False

        ' A new item keeps the blank fields set just above.
        If m_blnNewFlag = False Then
            Call InitItemInfor()
        End If

        ' Read after the fill, so it holds the stored name, trimmed.
        m_strOldItemName = Trim(TextBoxX1.Text)

        m_blnIsFristRef = False

        m_blnUpdateFlag = False

    End Sub
    ''' <summary>
    ''' Loads the row whose ListNo matches and copies each column into its control, leaving a field
    ''' empty when the column is NULL. Numeric columns pass through a Double, so a stored 12.50
    ''' shows as "12.5".
    ''' </summary>
    Private Sub InitItemInfor()

        Dim dbl As Double

        On Error GoTo L0

        sqlstr = "SELECT * FROM TR_LendOut_Item WHERE ListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then

            If mds.Tables.Count > 0 Then

                If mds.Tables(0).Rows.Count > 0 Then

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) = False Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
                    Else
                        TextBoxX1.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemSpell")) = False Then
                        TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("ItemSpell"))
                    Else
                        TextBoxX5.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemValue")) = False Then
                        dbl = CDbl(mds.Tables(0).Rows(0).Item("ItemValue"))
                        TextBoxX6.Text = Trim(dbl.ToString)
                    Else
                        TextBoxX6.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemPrice")) = False Then
                        dbl = CDbl(mds.Tables(0).Rows(0).Item("ItemPrice"))
                        TextBoxX2.Text = Trim(dbl.ToString)
                    Else
                        TextBoxX2.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) = False Then
                        dbl = CDbl(mds.Tables(0).Rows(0).Item("ItemCount"))
                        TextBoxX3.Text = Trim(dbl.ToString)
                    Else
                        TextBoxX3.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("LendCount")) = False Then
                        dbl = CDbl(mds.Tables(0).Rows(0).Item("LendCount"))
                        TextBoxX4.Text = Trim(dbl.ToString)
                    Else
                        TextBoxX4.Text = ""
                    End If

                    ' Reset first, so a NULL FreeFlag leaves the box unchecked; only a value
                    ' greater than zero checks it.
                    CheckBoxX1.Checked = False

                    If IsDBNull(mds.Tables(0).Rows(0).Item("FreeFlag")) = False Then
                        If mds.Tables(0).Rows(0).Item("FreeFlag") > 0 Then
                            CheckBoxX1.Checked = True
                        End If
                    End If

                End If

            End If

            ' mds is shared with SaveItem, so it is emptied once its values have been copied.
            mds.Clear()

        End If

        Exit Sub

' Any error is shown to the user; fields filled before the failure keep their values.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Returns False when the name is empty or duplicated; otherwise it returns what RunCommSql
    ''' reports for the insert or update.
    ''' </summary>
    Private Function SaveItem() As Boolean

        Dim strItemName As String
        Dim strSqlName As String
        Dim dblItemPrice As Double
        Dim dblItemValue As Double
        Dim lngItemCount As Integer
        Dim lngRentCount As Integer
        Dim rsTemp As String

        On Error GoTo L0

        SaveItem = False

        strItemName = Trim(TextBoxX1.Text)
        If strItemName.Length = 0 Then
            MsgBox("请输入物品名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If

        ' Doubling single quotes keeps a name such as O'Neil inside the SQL literal as O''Neil;
        ' the spell text gets the same treatment below.
        strSqlName = Replace(strItemName, "'", "''")

        dblItemPrice = main_ParamList.StringToDouble(TextBoxX2.Text)
        lngItemCount = main_ParamList.StringToLong(TextBoxX3.Text)
        lngRentCount = main_ParamList.StringToLong(TextBoxX4.Text)
        dblItemValue = main_ParamList.StringToDouble(TextBoxX6.Text)

        If m_blnNewFlag Then

            ' Names need only be unique within the current chain.
            sqlstr = "Select ItemName From TR_LendOut_Item WHERE ItemName='" & strSqlName & "' And Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            mds = GetDateSet(sqlstr, True, False)

            If mds Is Nothing = False Then

                If mds.Tables.Count > 0 Then

                    If mds.Tables(0).Rows.Count > 0 Then

                        mds.Clear()
                        MsgBox("已经存在物品名称为 " & strItemName & " 的信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                        Exit Function

                    End If

                End If

                mds.Clear()
            End If

            ' Both branches below build the same values and differ only in the FreeFlag literal, 1
            ' or 0, taken from the check box.
            sqlstr = " Insert Into TR_LendOut_Item(Chain_No,ItemName,ItemSpell,ItemPrice,ItemCount,FreeFlag,ItemValue) Values('" & Trim(main_ParamList.m_strCurrentChainNo)
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & "','" & strSqlName & "','" & Replace(Trim(TextBoxX5.Text), "'", "''") & "'," & Trim(dblItemPrice.ToString) & "," & Trim(lngItemCount.ToString) & ",1," & Trim(dblItemValue.ToString) & ")"
            Else
                sqlstr = sqlstr & "','" & strSqlName & "','" & Replace(Trim(TextBoxX5.Text), "'", "''") & "'," & Trim(dblItemPrice.ToString) & "," & Trim(lngItemCount.ToString) & ",0," & Trim(dblItemValue.ToString) & ")"
            End If

            ' Putting this guard in front makes the insert conditional on the server too, so the
            ' row is not added if the name appeared after the check above. Because the insert text
            ' begins with a space, the result reads "If Not Exists(...) Insert Into ...".
            rsTemp = "If Not Exists(Select ItemName From TR_LendOut_Item WHERE ItemName='" & strSqlName & "' And Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')"

            sqlstr = rsTemp & sqlstr
            SaveItem = RunCommSql(sqlstr, True, False, False)

            ' The log is written only after the command reports success.
            If SaveItem Then Call WriteUsedInform("添加出租物品信息:" & strItemName)


        Else

            ' An unchanged name cannot clash with other rows, so the lookup is skipped.
            If m_strOldItemName <> strItemName Then

                ' ListNo<> leaves out the row being edited, so only other rows in the chain count
                ' as duplicates.
                sqlstr = "Select ItemName From TR_LendOut_Item WHERE ItemName='" & strSqlName & "' And Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And ListNo<>" & Trim(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)

                If mds Is Nothing = False Then

                    If mds.Tables.Count > 0 Then

                        If mds.Tables(0).Rows.Count > 0 Then

                            mds.Clear()
                            MsgBox("已经存在物品名称为 " & strItemName & " 的信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                            Exit Function

                        End If

                    End If

                    mds.Clear()

                End If

            End If

            ' Chain_No is left as it is; the update changes the same columns the insert sets.
            sqlstr = "Update TR_LendOut_Item Set ItemName='" & strSqlName & "',ItemSpell='" & Replace(Trim(TextBoxX5.Text), "'", "''") & "',ItemPrice=" & Trim(dblItemPrice.ToString)

            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & ",ItemCount=" & Trim(lngItemCount.ToString) & ",FreeFlag=1,ItemValue=" & Trim(dblItemValue.ToString) & " WHERE ListNo=" & Trim(m_strListNo)
            Else
                sqlstr = sqlstr & ",ItemCount=" & Trim(lngItemCount.ToString) & ",FreeFlag=0,ItemValue=" & Trim(dblItemValue.ToString) & " WHERE ListNo=" & Trim(m_strListNo)
            End If


            SaveItem = RunCommSql(sqlstr, True, False, False)

            ' The log records the old and new names, for example "A->B", even when they are the
            ' same.
            If SaveItem Then Call WriteUsedInform("修改出租物品信息:" & Trim(m_strOldItemName) & "->" & Trim(strItemName))

        End If


        Exit Function


' Errors are reported to the user; SaveItem keeps the value it had when the error occurred.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()

    End Function

    ''' <summary>
    ''' Enter moves focus through the fields in this order: name, price (X2), value (X6), count
    ''' (X3), lend count (X4).
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Enter Then
            TextBoxX2.Focus()
        End If

        Exit Sub

L0:
        Err.Clear()

    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Enter Then
            TextBoxX6.Focus()
        End If

        Exit Sub

L0:
        Err.Clear()

    End Sub

    Private Sub TextBoxX6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX6.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Enter Then
            TextBoxX3.Focus()
        End If

        Exit Sub

L0:
        Err.Clear()

    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Enter Then
            TextBoxX4.Focus()
        End If

        Exit Sub

L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Each change to the name rebuilds TextBoxX5 from the trimmed name through mHZtoSM.HZtoSMEx,
    ''' replacing anything typed there by hand, and an empty name clears it. Errors are ignored.
    ''' </summary>
    Private Sub TextBoxX1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxX1.TextChanged

        Dim rsTemp As String

        On Error GoTo L0

        If m_blnIsFristRef Then Exit Sub

        If Len(Trim(TextBoxX1.Text)) < 1 Then
            TextBoxX5.Text = ""
            Exit Sub
        End If

        rsTemp = Trim(TextBoxX1.Text)

        TextBoxX5.Text = mHZtoSM.HZtoSMEx(rsTemp)

        Exit Sub

L0:
        Err.Clear()

    End Sub
End Class
