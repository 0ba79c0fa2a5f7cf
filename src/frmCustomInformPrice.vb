''' <summary>
''' Lets the user change the RoomPrice of the TR_Custom_RoomType_List entry named by m_strListNo,
''' which the caller must set before the form loads. On load it fills the room type and current
''' custom price, shows the chain's standard price for the same room type beside them, and clears
''' m_blnUpdateFlag. Saving with Button1, F1 or Enter in the price box writes the new price, sets
''' m_blnUpdateFlag to True and closes, so the caller can read the flag afterwards. Button2 or
''' Escape closes without saving.
''' </summary>
Public Class frmCustomInformPrice

    Public m_blnUpdateFlag As Boolean
    Public m_strListNo As String

    Private Sub frmCustomInformPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut runs only while its button is enabled, so a key press cannot save while a
        ' save is running or after loading failed.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmCustomInformPrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetRoomTypeInform()
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        If Not Button1.Enabled Then Exit Sub
        ' Disabling the button first stops a second click or key press from sending the update
        ' twice. It is turned back on if the update fails or raises an error, so the user can
        ' retry.
        Button1.Enabled = False
        Dim dPriceValue As Double = main_ParamList.StringToDouble(TextBoxX3.Text)
        sqlstr = "UPDATE TR_Custom_RoomType_List" + " SET RoomPrice=" + dPriceValue.ToString + " WHERE ListNo=" + m_strListNo
        If RunCommSql(sqlstr, True, False, False) Then
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
L0:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub GetRoomTypeInform()
        On Error GoTo L0
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        ' The UNION returns up to two rows. MRID 1 holds the entry's own type and price. MRID 2
        ' holds the standard price of that type for the current chain from TR_Room_Type. Because
        ' their MRID values differ, UNION keeps both rows.
        sqlstr = "SELECT 1 AS MRID,RoomType,RoomPrice FROM TR_Custom_RoomType_List WHERE ListNo=" + Trim(m_strListNo)
        sqlstr = sqlstr + " UNION SELECT 2 AS MRID,b.RoomType,a.Room_Price AS RoomPrice FROM TR_Room_Type a,TR_Custom_RoomType_List b WHERE a.Room_Type=b.RoomType"
        sqlstr = sqlstr + " AND a.Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "' AND b.ListNo=" + Trim(m_strListNo)
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            Dim intMRID As Integer, i As Integer
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) Then
                        intMRID = CInt(mds.Tables(0).Rows(i).Item("MRID"))
                    Else
                        intMRID = 0
                    End If
                    ' MRID 1 fills the type and the editable price, and any other MRID fills the
                    ' standard price. If there are no rows, all three boxes stay empty.
                    If intMRID = 1 Then
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomType")) Then
                            TextBoxX1.Text = Trim(CStr(mds.Tables(0).Rows(i).Item("RoomType")))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) Then
                            TextBoxX3.Text = Trim(mds.Tables(0).Rows(i).Item("RoomPrice").ToString)
                        End If
                    Else
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) Then
                            TextBoxX2.Text = Trim(mds.Tables(0).Rows(i).Item("RoomPrice").ToString)
                        End If
                    End If
                Next
            End If
            mds.Clear()
        Else
            ' Without a data set the current price is unknown, so saving is turned off.
            Button1.Enabled = False
        End If
        Exit Sub
L0:
        ' The price could not be loaded, so saving stays off to keep the stored price as it is.
        Button1.Enabled = False
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled Then Button1_Click(sender, e)
        End If
    End Sub

End Class
