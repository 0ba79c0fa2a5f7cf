''' <summary>
''' Shows the guests recorded in the TR_Room_GASited table for one room and chain in the last 30
''' minutes, and hands up to two of them back through public fields. The caller sets m_strDefRoomNo
''' before the form loads. Load resets every output field and clears the labels, then calls
''' ReadGARoomCustom, which fills the T labels from one row and the B labels from the other. Button3
''' repeats that read on demand. Button1 or F1 copies the label texts into the fields, sets
''' m_blnUpdateFlag and closes; Button2 or Escape closes with the flag left False.
''' </summary>
Public Class frmManIDGARoom

    ''' <summary>
    ''' Stays False from Load until Button1 accepts the shown guests, so it tells whether the fields
    ''' below hold accepted values.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean   '更新标志
    ''' <summary>
    ''' Must be set before the form loads, because it feeds both the window title and the room
    ''' filter of the query.
    ''' </summary>
    Public m_strDefRoomNo As String     '默认房号

    ''' <summary>
    ''' These fields are filled from the T labels, which show the last row the query returned.
    ''' </summary>
    Public m_strCustomName As String
    Public m_strCustomSex As String
    Public m_strNation As String
    Public m_strAddress As String
    Public m_strManIDNo As String
    Public m_datBorth As Date
    Public m_datCheckInTime As Date

    ''' <summary>
    ''' The A fields are filled from the B labels, which show the row before the last; they stay
    ''' empty strings when the query returned only one row.
    ''' </summary>
    Public m_strCustomNameA As String
    Public m_strCustomSexA As String
    Public m_strNationA As String
    Public m_strAddressA As String
    Public m_strManIDNoA As String
    Public m_datBorthA As Date
    Public m_datCheckInTimeA As Date

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo Errors

        ' Both the T name label and the T ID label must be non-blank; otherwise only a message is
        ' shown and the form stays open.
        If Trim(LabelT1.Text).Length > 0 And Trim(LabelT4.Text).Length > 0 Then

            m_strCustomName = Trim(LabelT1.Text)
            m_strCustomSex = Trim(LabelT2.Text)
            m_strNation = Trim(LabelT3.Text)

            m_strManIDNo = Trim(LabelT4.Text)
            m_strAddress = Trim(LabelT6.Text)

            ' Dates arrive in the labels as yyyy-MM-dd (10 characters) or yyyy-MM-dd HH:mm:ss, so
            ' more than 8 characters means a date was read. A blank label falls back to 1 Jan
            ' 1900.
            If Trim(LabelT5.Text).Length > 8 Then
                m_datBorth = CDate(Trim(LabelT5.Text))
            Else
                m_datBorth = CDate("1900-01-01")
            End If

            If Trim(LabelT7.Text).Length > 8 Then
                m_datCheckInTime = CDate(Trim(LabelT7.Text))
            Else
                m_datCheckInTime = CDate("1900-01-01")
            End If

            ' This repeats the T label check, so the B set is copied whenever the T guest is
            ' present, even if the B labels are blank.
            If Trim(LabelT1.Text).Length > 0 And Trim(LabelT4.Text).Length > 0 Then

                m_strCustomNameA = Trim(LabelB1.Text)
                m_strCustomSexA = Trim(LabelB2.Text)
                m_strNationA = Trim(LabelB3.Text)

                m_strManIDNoA = Trim(LabelB4.Text)
                m_strAddressA = Trim(LabelB6.Text)

                If Trim(LabelB5.Text).Length > 8 Then
                    m_datBorthA = CDate(Trim(LabelB5.Text))
                Else
                    m_datBorthA = CDate("1900-01-01")
                End If

                If Trim(LabelB7.Text).Length > 8 Then
                    m_datCheckInTimeA = CDate(Trim(LabelB7.Text))
                Else
                    m_datCheckInTimeA = CDate("1900-01-01")
                End If

            End If

            ' The flag is set only after every field is copied. If a CDate above fails, control
            ' jumps to Errors with the flag unchanged and the form still open.
            m_blnUpdateFlag = True
            Me.Close()

        Else
            MsgBox("没有宾客信息！", MsgBoxStyle.Exclamation, "提示")
        End If

        Exit Sub
Errors:

        ' The error is cleared and dropped, so no message reaches the user.
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmManIDGARoom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo Errors

        ' Escape and F1 act as the two buttons only while those buttons are enabled.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If

        Exit Sub
Errors:
        Err.Clear()
    End Sub

    Private Sub frmManIDGARoom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "从公安系统中读取入住信息．．． 入住房号:" & Trim(m_strDefRoomNo)

        m_strCustomName = ""
        m_strCustomSex = ""
        m_strNation = ""
        m_strAddress = ""
        m_strManIDNo = ""
        ' Resets the dates to 1 Jan 2001 before the read. The A check-in time copies m_datBorth,
        ' which holds the same value at this point.
        m_datBorth = CDate("2001-01-01")
        m_datCheckInTime = m_datBorth

        m_strCustomNameA = ""
        m_strCustomSexA = ""
        m_strNationA = ""
        m_strAddressA = ""
        m_strManIDNoA = ""
        m_datBorthA = CDate("2001-01-01")
        m_datCheckInTimeA = m_datBorth

        LabelT1.Text = "" : LabelT2.Text = "" : LabelT3.Text = ""
        LabelT4.Text = "" : LabelT5.Text = "" : LabelT6.Text = "" : LabelT7.Text = ""

        LabelB1.Text = "" : LabelB2.Text = "" : LabelB3.Text = ""
        LabelB4.Text = "" : LabelB5.Text = "" : LabelB6.Text = "" : LabelB7.Text = ""

        ' The result is ignored here; when no row matches, the labels simply stay blank.
        ReadGARoomCustom()

        ' Cleared after the read, so opening the form never counts as acceptance.
        m_blnUpdateFlag = False

    End Sub

    Private Function ReadGARoomCustom() As Boolean
        Dim intLoop As Integer
        Dim blnResult As Boolean

        On Error GoTo Errors

        blnResult = False

        ' The labels are blanked first, so a re-read that finds no match leaves no guest from an
        ' earlier read on screen.
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""

        LabelB1.Text = ""
        LabelB2.Text = ""
        LabelB3.Text = ""
        LabelB4.Text = ""
        LabelB5.Text = ""
        LabelB6.Text = ""
        LabelB7.Text = ""

        ' Quotes in the room and chain numbers are doubled so the values stay inside the string
        ' literals. The query takes at most two rows, highest ListNo first, whose rzsj falls
        ' within the last 30 minutes by the database server's clock.
        sqlstr = "SELECT TOP 2 xm,xb,mz,sfzh,zz,rzsj,fh,csrq FROM TR_Room_GASited WHERE fh='" & Replace(Trim(m_strDefRoomNo), "'", "''") & "'"
        sqlstr = sqlstr & " AND rzsj>DATEADD(Minute,-30,GETDATE()) AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " ORDER BY ListNo DESC"

        ' Empties the previous shared dataset before it is replaced by the new result.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Reading starts at the last row. With two rows, intLoop is 1, so the T labels
                    ' get the lower ListNo and the B labels get row 0, the highest. With one row,
                    ' intLoop is 0 and the B labels stay blank.
                    intLoop = mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("xm")) Then
                        LabelT1.Text = mds.Tables(0).Rows(intLoop)("xm")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("xb")) Then
                        LabelT2.Text = mds.Tables(0).Rows(intLoop)("xb")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("mz")) Then
                        LabelT3.Text = mds.Tables(0).Rows(intLoop)("mz")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("sfzh")) Then
                        LabelT4.Text = mds.Tables(0).Rows(intLoop)("sfzh")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("csrq")) Then
                        ' Dates are written in fixed formats that Button1 later parses back with
                        ' CDate.
                        LabelT5.Text = CDate(mds.Tables(0).Rows(intLoop)("csrq")).ToString("yyyy-MM-dd")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("zz")) Then
                        LabelT6.Text = mds.Tables(0).Rows(intLoop)("zz")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intLoop)("rzsj")) Then
                        LabelT7.Text = CDate(mds.Tables(0).Rows(intLoop)("rzsj")).ToString("yyyy-MM-dd HH:mm:ss")
                    End If

                    If intLoop > 0 Then
                        intLoop = intLoop - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("xm")) Then
                            LabelB1.Text = mds.Tables(0).Rows(intLoop)("xm")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("xb")) Then
                            LabelB2.Text = mds.Tables(0).Rows(intLoop)("xb")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("mz")) Then
                            LabelB3.Text = mds.Tables(0).Rows(intLoop)("mz")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("sfzh")) Then
                            LabelB4.Text = mds.Tables(0).Rows(intLoop)("sfzh")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("csrq")) Then
                            LabelB5.Text = CDate(mds.Tables(0).Rows(intLoop)("csrq")).ToString("yyyy-MM-dd")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("zz")) Then
                            LabelB6.Text = mds.Tables(0).Rows(intLoop)("zz")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("rzsj")) Then
                            LabelB7.Text = CDate(mds.Tables(0).Rows(intLoop)("rzsj")).ToString("yyyy-MM-dd HH:mm:ss")
                        End If

                    End If

                    ' True means at least one row was shown, even if all of its columns were null.
                    blnResult = True

                End If
            End If

            mds.Clear()
        End If

        ReadGARoomCustom = blnResult

        Exit Function
Errors:
        ' On any error the function returns the value reached so far, which is False unless the
        ' failure came after blnResult was set.
        Err.Clear()
        ReadGARoomCustom = blnResult
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A toast appears only when a row was found; with no row, the labels are left cleared.
        If ReadGARoomCustom() Then
            ShowTostMessage(Me, "已读取公安入住客人信息！", 100, True)
        End If
    End Sub
End Class
