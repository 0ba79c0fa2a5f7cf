''' <summary>
''' Splits one consumption record, loaded by its list number, into two parts. On load the record's
''' fields are read into the form, and both split boxes are seeded with half of the payment amount,
''' or half of the charge when there is no payment. Editing either box rewrites the other as the
''' remainder. Confirming scales the item count and the other amount by the ratio of the first box
''' to the original, runs a stored procedure, logs the split, and closes. m_blnIsFristRefresh keeps
''' the two TextChanged handlers from firing during load and while one box writes into the other.
''' </summary>
Public Class frmConsumeItemSplit
    ''' <summary>
    ''' Set to False on load and to True only after the stored procedure succeeds, so the caller can
    ''' read it after the form closes to know whether the record changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' The caller sets this before showing the form; load turns a blank or non-integer value into
    ''' "0", and confirm then does nothing.
    ''' </summary>
    Public m_strCBListNo As String

    Private m_fltItemCount As Double
    Private m_fltScoreValue As Double
    Private m_fltPayForValue As Double
    ''' <summary>
    ''' Starts True so the blanking and seeding in Load do not trigger the TextChanged handlers.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHand
        Dim fltScoreValue As Double
        Dim fltPayForValue As Double
        Dim fltItemCount As Double
        Dim fltTemp As Double

        If Trim(m_strCBListNo) = "0" Then Exit Sub
        ' Disabling the button blocks a second submission, for example from F1 pressed again,
        ' until this one finishes or fails.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        ' With both totals zero there is no base for the ratio.
        If m_fltPayForValue = 0 And m_fltScoreValue = 0 Then
            Button1.Enabled = True
            Exit Sub
        End If

        ' With no payment the ratio comes from the charge, e.g. charge 100, count 4, input 30:
        ' ratio 0.3, count 1.2, payment 0.
        If m_fltPayForValue = 0 Then
            fltScoreValue = main_ParamList.StringToDouble(TextBox1.Text)
            fltTemp = fltScoreValue / m_fltScoreValue
            fltTemp = Math.Round(fltTemp, 4)
            fltPayForValue = Math.Round((m_fltPayForValue * fltTemp), 2)
            fltItemCount = Math.Round((m_fltItemCount * fltTemp), 2)
        Else
            fltPayForValue = main_ParamList.StringToDouble(TextBox1.Text)
            fltTemp = fltPayForValue / m_fltPayForValue
            fltTemp = Math.Round(fltTemp, 4)
            fltScoreValue = Math.Round((m_fltScoreValue * fltTemp), 2)
            fltItemCount = Math.Round((m_fltItemCount * fltTemp), 2)
        End If

        ' Only the first part's count, charge and payment are passed, along with the list number.
        sqlstr = "EXECUTE TR_RoomScoreItemSplit " & m_strCBListNo & "," & Trim(fltItemCount.ToString()) & "," & Trim(fltScoreValue.ToString()) & "," & Trim(fltPayForValue.ToString())
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The log records the original totals, not the split amounts.
            WriteUsedInform("拆分账项:" & Trim(TextBoxX1.Text) & ",费用:" & Trim(m_fltScoreValue.ToString()) & ",付款:" & Trim(m_fltPayForValue.ToString()) & ",单号:" & Trim(TextBoxX6.Text) & ",房号:" & Trim(TextBoxX5.Text))
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
' Any runtime error re-enables the button and is discarded without a message.
ErrorHand:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmConsumeItemSplit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmConsumeItemSplit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load normalizes the list number so that later SQL concatenation gets either "0" or text
        ' that parses as a Long.
        If Trim(m_strCBListNo) = "" Then m_strCBListNo = "0"
        Dim lngListNo As Long
        If Not Long.TryParse(Trim(m_strCBListNo), lngListNo) Then m_strCBListNo = "0"
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        TextBoxX7.Text = ""
        TextBoxX8.Text = ""
        TextBoxX9.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""

        m_fltItemCount = 0
        m_fltScoreValue = 0
        m_fltPayForValue = 0

        ' The flag is cleared only after InitConsumeInform has filled the boxes, so the seeded
        ' halves are not recomputed.
        Call InitConsumeInform()
        m_blnIsFristRefresh = False
        m_blnUpdateFlag = False
        ' The timer sets focus after the form is shown, when Focus can take effect.
        Timer1.Enabled = True
    End Sub

    Private Sub InitConsumeInform()
        On Error GoTo ErrorHand
        sqlstr = "SELECT Order_No,Room_No,Item_Name,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks FROM TR_Consume_List WHERE ListNo=" & Trim(m_strCBListNo)
        ' mds is a shared dataset; it is cleared before it is reused.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' Only the first row is used. A null column leaves its field at the zero set in
                ' Load.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Name")) Then TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Name"))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) Then
                        m_fltScoreValue = mds.Tables(0).Rows(0).Item("Item_Value")
                        TextBoxX2.Text = Trim(m_fltScoreValue.ToString())
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayFor_Value")) Then
                        m_fltPayForValue = mds.Tables(0).Rows(0).Item("PayFor_Value")
                        TextBoxX3.Text = Trim(m_fltPayForValue.ToString())
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayFor_Type")) Then TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("PayFor_Type"))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then TextBoxX7.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Count")) Then m_fltItemCount = mds.Tables(0).Rows(0).Item("Item_Count")
                End If
            End If
        End If

        TextBoxX8.Text = TextBoxX1.Text
        TextBoxX9.Text = TextBoxX1.Text
        ' The seed is half the relevant total in each box, e.g. charge 75 with no payment gives
        ' 37.5 and 37.5.
        If m_fltPayForValue = 0 Then
            TextBox1.Text = Math.Round((m_fltScoreValue * 0.5), 2).ToString()
            TextBox2.Text = TextBox1.Text
        Else
            TextBox1.Text = Math.Round((m_fltPayForValue * 0.5), 2).ToString()
            TextBox2.Text = TextBox1.Text
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Return Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo ErrorHand
        ' Skips during load and while TextBox2_TextChanged is writing here.
        If m_blnIsFristRefresh = True Then Exit Sub
        Dim fltTemp As Double, fltTemp2 As Double
        fltTemp = main_ParamList.StringToDouble(TextBox1.Text)
        ' The remainder uses the same total as the seed, e.g. payment 80 and 30 typed here gives
        ' 50 in TextBox2.
        If m_fltPayForValue = 0 Then
            fltTemp2 = Math.Round(m_fltScoreValue - fltTemp, 2)
        Else
            fltTemp2 = Math.Round(m_fltPayForValue - fltTemp, 2)
        End If
        ' The flag is raised around the write so TextBox2_TextChanged does not bounce the value
        ' back.
        m_blnIsFristRefresh = True
        TextBox2.Text = Trim(fltTemp2.ToString())
        m_blnIsFristRefresh = False
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        On Error GoTo ErrorHand
        ' Mirror of TextBox1_TextChanged, and it is kept the same way.
        If m_blnIsFristRefresh = True Then Exit Sub
        Dim fltTemp As Double, fltTemp2 As Double
        fltTemp = main_ParamList.StringToDouble(TextBox2.Text)
        If m_fltPayForValue = 0 Then
            fltTemp2 = Math.Round(m_fltScoreValue - fltTemp, 2)
        Else
            fltTemp2 = Math.Round(m_fltPayForValue - fltTemp, 2)
        End If
        m_blnIsFristRefresh = True
        TextBox1.Text = Trim(fltTemp2.ToString())
        m_blnIsFristRefresh = False
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrorHand
        ' A one-shot tick: the timer is disabled first so focus is set only once.
        Timer1.Enabled = False
        If TextBox1.Enabled = True Then TextBox1.Focus()
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
End Class
