''' <summary>
''' Shows one row of Chain_Infor, chosen by m_strChainNo, in six text boxes and writes four of them
''' back when the user saves. The caller must set m_strChainNo before the form loads. When the form
''' closes, m_blnUpdateFlag tells the caller whether a save succeeded. Loading fills the boxes
''' through the mds dataset, and saving runs a single UPDATE through RunCommSql.
''' </summary>
Public Class frmChainAppSetA
    Public m_strChainNo As String
    Public m_blnUpdateFlag As Boolean

    Private Sub frmChainAppSetA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then  '取消并退出
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 saves only while Button1 is enabled, because a load error disables it.
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmChainAppSetA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitChainInform()
        ' The flag is reset after loading, so it becomes True only through a successful save in
        ' Button1_Click.
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitChainInform()
        On Error GoTo ErrHand
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        ' Apostrophes are doubled so the chain number stays inside the SQL literal, e.g. O'K
        ' becomes 'O''K'.
        sqlstr = "SELECT Chain_No,Chain_Name,CityName,Chain_Address,Chain_Img,Chain_Remarks,AddressUrl FROM Chain_Infor WHERE Chain_No='" & Replace(Trim(m_strChainNo), "'", "''") & "'"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                Dim strTextBoxX1Text As String
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                    ' The first box joins number and name with "|", e.g. "A01" and "Central" give
                    ' "A01|Central". A null name leaves just the number.
                    strTextBoxX1Text = Trim(m_strChainNo) & "|" & Trim(CStr(mds.Tables(0).Rows(0).Item("Chain_Name")))
                Else
                    strTextBoxX1Text = Trim(m_strChainNo)
                End If
                TextBoxX1.Text = strTextBoxX1Text
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("CityName")) Then
                    TextBoxX2.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("CityName")))
                Else
                    TextBoxX2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Address")) Then
                    TextBoxX3.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Chain_Address")))
                Else
                    TextBoxX3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Img")) Then
                    TextBoxX4.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Chain_Img")))
                Else
                    TextBoxX4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Remarks")) Then
                    TextBoxX5.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Chain_Remarks")))
                Else
                    TextBoxX5.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("AddressUrl")) Then
                    TextBoxX6.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("AddressUrl")))
                Else
                    TextBoxX6.Text = ""
                End If
            End If
            ' The rows are cleared once their values are copied into the boxes. When no row
            ' matches, every box stays blank.
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        ' A load error is reported and saving is turned off, so the form still opens but blank boxes are never saved.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Button1.Enabled = False
        Err.Clear()
    End Sub

    Private Function SaveChainInform() As Boolean
        On Error GoTo ErrorHandler
        SaveChainInform = False
        ' Only address, image, remarks and URL are written, so the first two boxes are
        ' display-only. Each value is trimmed and has its apostrophes doubled.
        sqlstr = "UPDATE " & _
                 "Chain_Infor SET " & _
                 "Chain_Address='" & Replace(Trim(TextBoxX3.Text), "'", "''") & "'," & _
                 "Chain_Img='" & Replace(Trim(TextBoxX4.Text), "'", "''") & "'," & _
                 "Chain_Remarks='" & Replace(Trim(TextBoxX5.Text), "'", "''") & "'," & _
                 "AddressUrl='" & Replace(Trim(TextBoxX6.Text), "'", "''") & "' WHERE " & _
                 "Chain_No='" & Replace(Trim(m_strChainNo), "'", "''") & "'"
        ' On success a usage entry is logged and True is returned. Otherwise the function reaches
        ' Exit Function with the False set above.
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("手机参数:修改分店参数信息.")
            Return True
        End If
        Exit Function
ErrorHandler:
        ' Any runtime error is dropped without a message, and the function returns False.
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only after a successful save, so a failed save keeps the edits on
        ' screen.
        If SaveChainInform() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
