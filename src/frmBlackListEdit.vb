' Shows a form for adding or editing one blacklist entry (name, sex, ID type and number, remarks
' and photo) in the TR_BlackList table. Load first fills the combo boxes from basic items and
' then, when editing, overwrites the fields from the stored row. The public flags are set by the
' caller before showing the form, and m_blnUpdateFlag is read back afterwards. Text fields are
' saved by SaveItem through the Save button or F1. The photo is written separately and immediately
' when chosen, keyed by ListNo, so it is only allowed for rows that already exist.
Imports System.IO

Public Class frmBlackListEdit
    Public m_blnNewFlag As Boolean
    Public m_blnUpdateFlag As Boolean
    Public m_strListNo As String
    Private m_datServerTime As Date

    ''' <summary>
    ''' Escape and F1 call the Close and Save handlers, but only while those buttons are enabled, so
    ''' keyboard shortcuts obey the same enable state as the mouse.
    ''' </summary>
    Private Sub frmBlackListEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBlackListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_label

        ' Server time is captured once here and reused by SaveItem as the insert's TradeTime, so a
        ' new row gets the time the form opened, not the time it was saved.
        m_datServerTime = GetServerDate()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        CheckBox1.Checked = False
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = main_ParamList.m_strUserName
        LabelT3.Text = main_ParamList.m_strCurrentChainNo + "|" + main_ParamList.m_strCurrentChainName

        '初始化基础资料
        InitBasicItem()

        '初始化黑名单信息
        InitBlackListInform()

        ' Photo upload and apply-to-all need an existing ListNo, so both are disabled for new
        ' entries. Button4 is also disabled when the entry already applies to every branch;
        ' LabelT3 holds that marker text only after InitBlackListInform finds an empty Chain_No.
        If m_blnNewFlag = True Then
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            Button3.Enabled = True
            If LabelT3.Text = "所有分店" Then
                Button4.Enabled = False
            Else
                Button4.Enabled = True
            End If
        End If

        ' Reset so the caller sees True only after a successful save in this session.
        m_blnUpdateFlag = False
        Exit Sub

' Any load error is swallowed, leaving the form with whatever fields were filled before the
' failure.
err_label:
        Err.Clear()
    End Sub

    Private Sub InitBasicItem()
        '******************************
        ' 功能说明：初始化基本档信息
        ' 参数说明：略
        ' 返 回 值：略
        '******************************

        Dim m_intCount As Integer
        Dim i As Integer
        Dim m_StrName As String

        On Error GoTo err_label

        ' The leading blank item lets the user leave sex unset; SaveItem then stores an empty
        ' string.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("男")
        ComboBox1.Items.Add("女")

        ComboBox2.Items.Add("")

        'sql 编写
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE (Chain_No='"
        ' Rows with an empty Chain_No are shared by all branches, so the list combines the current
        ' branch's ID types with the shared ones.
        sqlstr = sqlstr + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "' Or Chain_No='') AND (Item_Type='证件类型')"
        sqlstr = sqlstr + " ORDER BY Item_Name ASC"

        ' mds is a shared dataset, so it is cleared before and after use to avoid leaving rows
        ' from another query behind.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                m_intCount = mds.Tables(0).Rows.Count
                If m_intCount > 0 Then
                    For i = 0 To m_intCount - 1
                        ' A NULL name is added as a blank entry rather than skipped, so the number
                        ' of combo items always matches the number of rows returned.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            m_StrName = Trim(CType(mds.Tables(0).Rows(i)("Item_Name"), String))
                        Else
                            m_StrName = ""
                        End If
                        ComboBox2.Items.Add(m_StrName)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = ""
        ComboBox2.Text = ""

        Exit Sub

err_label:
        Err.Clear()
    End Sub

    Private Sub InitBlackListInform()
        '显示黑名单信息
        On Error GoTo err_label

        ' New entries have no stored row, so the fields keep the blank defaults set in Load.
        If m_blnNewFlag = True Then Exit Sub

        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub

        ' ListNoLiteral throws on a non-numeric ListNo, which jumps to err_label and leaves the
        ' form blank.
        sqlstr = "SELECT Chain_No,Chain_Name,TradeTime,TradeMan,BlackName,BlackSex,BlackIDType,BlackIDNo,Remarks,PhotoFlag,BlackPhoto FROM TR_BlackList WHERE ListNo=" + ListNoLiteral()
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BlackName")) Then
                        TextBox1.Text = Trim(CType(mds.Tables(0).Rows(0)("BlackName"), String))
                    Else
                        TextBox1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BlackIDNo")) Then
                        TextBox2.Text = Trim(CType(mds.Tables(0).Rows(0)("BlackIDNo"), String))
                    Else
                        TextBox2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        TextBox3.Text = Trim(CType(mds.Tables(0).Rows(0)("Remarks"), String))
                    Else
                        TextBox3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BlackSex")) Then
                        ComboBox1.Text = Trim(CType(mds.Tables(0).Rows(0)("BlackSex"), String))
                    Else
                        ComboBox1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BlackIDType")) Then
                        ' The stored ID type is added to the list so it can be displayed even if
                        ' it is no longer among the basic items; when it is already listed, the
                        ' combo shows a duplicate entry.
                        ComboBox2.Items.Add(Trim(CType(mds.Tables(0).Rows(0)("BlackIDType"), String)))
                        ComboBox2.Text = Trim(CType(mds.Tables(0).Rows(0)("BlackIDType"), String))
                    Else
                        ComboBox2.Text = ""
                    End If
                    CheckBox1.Checked = False
                    If Not IsDBNull(mds.Tables(0).Rows(0)("PhotoFlag")) Then
                        ' Any positive PhotoFlag counts as having a photo; SaveSubPhotoImage
                        ' writes 1 and inserts write 0.
                        If mds.Tables(0).Rows(0)("PhotoFlag") > 0 Then CheckBox1.Checked = True
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                        ' Stored time is shown with seconds, while a new entry shows the server
                        ' time to the minute.
                        LabelT1.Text = CType(mds.Tables(0).Rows(0)("TradeTime"), Date).ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        LabelT1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then
                        LabelT2.Text = Trim(CType(mds.Tables(0).Rows(0)("TradeMan"), String))
                    Else
                        LabelT2.Text = ""
                    End If

                    Dim m_strChainNo As String
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_No")) Then
                        m_strChainNo = Trim(CType(mds.Tables(0).Rows(0)("Chain_No"), String))
                    Else
                        m_strChainNo = ""
                    End If
                    ' A row with a Chain_No shows as "No|Name", for example "003|Store" (or just
                    ' "003" if the name is NULL). An empty Chain_No means the entry applies to all
                    ' branches and shows the marker text that Load checks.
                    If m_strChainNo.Length > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_Name")) Then
                            m_strChainNo = m_strChainNo + "|" + Trim(CType(mds.Tables(0).Rows(0)("Chain_Name"), String))
                        End If
                    Else
                        m_strChainNo = "所有分店"
                    End If
                    LabelT3.Text = m_strChainNo

                    '照片数据
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BlackPhoto")) Then
                        Dim barrImage As Byte() = CType(mds.Tables(0).Rows(0)("BlackPhoto"), Byte())
                        ' The MemoryStream is left open because an image created with
                        ' Image.FromStream depends on its stream for as long as the image is used.
                        Dim ms As New System.IO.MemoryStream(barrImage)
                        PictureBox1.Image = Image.FromStream(ms)
                    Else
                        PictureBox1.Image = Nothing
                    End If
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean

        On Error GoTo err_label

        ' Starts as False so that every early exit, including the error handler, reports failure
        ' to Button1_Click.
        SaveItem = False

        '姓名必须不为空
        Dim m_strBlackName As String
        m_strBlackName = Trim(TextBox1.Text)
        ' Only the name is required; every other field may be saved empty.
        If m_strBlackName.Length = 0 Then
            MsgBox("请输黑名单姓名！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' Inserts take Chain_No and Chain_Name from the current branch and set PhotoFlag to 0. The
        ' photo can only be added later, after reopening the row for editing.
        If m_blnNewFlag = True Then
            sqlstr = "INSERT INTO TR_BlackList(Chain_No,Chain_Name,TradeTime,TradeMan,BlackName,BlackSex,BlackIDType,BlackIDNo,Remarks,PhotoFlag)"
            ' Each text value has single quotes doubled, so a name like O'Neil is stored as typed
            ' instead of ending the SQL literal.
            sqlstr = sqlstr + " VALUES('" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
            sqlstr = sqlstr + "','" + Replace(Trim(main_ParamList.m_strCurrentChainName), "'", "''")
            sqlstr = sqlstr + "','" + m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr + "','" + Replace(main_ParamList.m_strUserName, "'", "''")
            sqlstr = sqlstr + "','" + Replace(m_strBlackName, "'", "''")
            sqlstr = sqlstr + "','" + Replace(Trim(ComboBox1.Text), "'", "''")
            sqlstr = sqlstr + "','" + Replace(Trim(ComboBox2.Text), "'", "''")
            sqlstr = sqlstr + "','" + Replace(Trim(TextBox2.Text), "'", "''")
            sqlstr = sqlstr + "','" + Replace(Trim(TextBox3.Text), "'", "''")
            sqlstr = sqlstr + "',0)"

            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("添加黑名单:" & m_strBlackName & ",证件号:" & Trim(TextBox2.Text))
                SaveItem = True
            End If
        Else
            ' Updates change only the descriptive fields. Branch, trade time, trade man and photo
            ' stay as stored; the branch is changed only through Button4.
            sqlstr = "UPDATE TR_BlackList SET BlackName='" + Replace(m_strBlackName, "'", "''")
            sqlstr = sqlstr + "',BlackSex='" + Replace(Trim(ComboBox1.Text), "'", "''") + "'"
            sqlstr = sqlstr + ",BlackIDType='" + Replace(Trim(ComboBox2.Text), "'", "''")
            sqlstr = sqlstr + "',BlackIDNo='" + Replace(Trim(TextBox2.Text), "'", "''") + "'"
            sqlstr = sqlstr + ",Remarks='" + Replace(Trim(TextBox3.Text), "'", "''")
            sqlstr = sqlstr + "' WHERE ListNo=" + ListNoLiteral()

            ' The log entry is written only when the command reports success.
            SaveItem = RunCommSql(sqlstr, True, False, False)

            If SaveItem = True Then
                WriteUsedInform("修改黑名单:" & m_strBlackName & ",证件号:" & Trim(TextBox2.Text))
            End If
        End If


        Exit Function

err_label:
        ' Unlike the load routines, save errors are shown to the user, and the function still
        ' returns False.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form stays open on failure so the user can correct the input.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_label

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim p_strImageFilename As String
        p_strImageFilename = OpenFileDialog1.FileName
        ' ShowManPictureOnly re-raises its errors, so an unreadable file lands in this handler's
        ' message box. In that case the photo is not saved.
        ShowManPictureOnly(PictureBox1, p_strImageFilename)
        ' The photo goes to the database as soon as it is chosen, independent of the Save button.
        ' Its return value is ignored because SaveSubPhotoImage shows its own failure messages.
        SaveSubPhotoImage()
        Exit Sub
err_label:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub ShowManPictureOnly(ByVal p_pboxTemp As PictureBox, ByVal p_strFileName As String)
        On Error GoTo err_label

        Dim fs As FileStream
        Dim path As String
        path = p_strFileName
        ' The whole file is copied into memory and the file stream is closed, so the image file is
        ' not kept locked while the picture is displayed.
        fs = New FileStream(path, FileMode.Open, FileAccess.Read)
        Using (fs)
            Dim barrImage(fs.Length - 1) As Byte
            fs.Read(barrImage, 0, fs.Length)
            fs.Close()
            Dim ms As New System.IO.MemoryStream(barrImage)
            p_pboxTemp.Image = Image.FromStream(ms)
        End Using
        p_pboxTemp.Visible = True
        Exit Sub

err_label:
        ' Passes the error up to the caller's On Error handler instead of handling it here.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_label

        If MsgBox("确实要将该黑名单信息应用到所有分店吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' An empty Chain_No and Chain_Name is what the queries in this form treat as shared by
            ' all branches.
            sqlstr = "UPDATE TR_BlackList SET Chain_No='',Chain_Name='' WHERE ListNo=" + ListNoLiteral()
            If RunCommSql(sqlstr, True, False, False) = True Then
                LabelT3.Text = "所有分店"
                WriteUsedInform("修改黑名单应用所有分店:" & Trim(TextBox1.Text) & ",证件号:" & Trim(TextBox2.Text))
                ' Once the entry applies to all branches, the action cannot be repeated from this
                ' form.
                Button4.Enabled = False
            End If
        End If

        Exit Sub
err_label:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The Enter key moves focus through name, sex, ID type, ID number and remarks in that order.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ComboBox2.Focus()
        End If
    End Sub

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            TextBox3.Focus()
        End If
    End Sub

    '保存照片数据
    Private Function SaveSubPhotoImage() As Boolean
        On Error GoTo err_label

        Dim p_barrImage() As Byte
        SaveSubPhotoImage = False
        ' WriteImage returns Nothing when it cannot serialize the picture (for example when no
        ' image is set), and nothing is saved in that case.
        p_barrImage = WriteImage(PictureBox1)
        If p_barrImage Is Nothing Then Exit Function

        ' Setting PhotoFlag to 1 together with the bytes keeps the flag that InitBlackListInform
        ' reads in step with the stored photo.
        Dim l_strSql As String = "UPDATE TR_BlackList Set PhotoFlag=1,BlackPhoto=@Sub_Photo WHERE ListNo=" + ListNoLiteral()

        ' Data source type 0 writes directly to the database with a parameterized Image command.
        ' Any other type sends the same SQL and bytes through the web service.
        If main_ParamList.m_intDataSourceType = 0 Then
            ' "NO" marks a connection string that has not been resolved yet. It is replaced once,
            ' and the result is kept in main_ParamList for later calls.
            If Trim(main_ParamList.m_strConnectionString2) = "NO" Then
                main_ParamList.m_strConnectionString2 = objDBConn.GetConnectString(0)
            End If
            conn = objDBConn.GetDBConnection(main_ParamList.m_strConnectionString2)
            Dim l_comand As New SqlClient.SqlCommand
            l_comand.CommandText = l_strSql
            l_comand.Connection = conn
            l_comand.Parameters.Add(New SqlClient.SqlParameter("@Sub_Photo", SqlDbType.Image)).Value = p_barrImage
            l_comand.ExecuteNonQuery()
            l_comand.Dispose()
            l_comand = Nothing
            objDBConn.DisposeDBConnection(conn)
        Else
            If webGXIFService.GXIFUpdateSqlToWebPhoto(main_strWebAuthIdTemp, l_strSql, p_barrImage) = False Then
                MsgBox("保存照片数据失败！", MsgBoxStyle.Exclamation, "提示-远程服务器")
                Exit Function
            End If
        End If

        Return True

' On error the connection is released for the direct database path, and the function returns its
' initial False.
err_label:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Err.Clear()

        If main_ParamList.m_intDataSourceType = 0 Then
            objDBConn.DisposeDBConnection(conn)
        End If

    End Function

    Private Function ListNoLiteral() As String
        ' Parsing to Long and formatting back ensures that only a plain integer reaches the SQL.
        ' For example, " 0012 " becomes "12", while "12;x" throws and is caught by the calling
        ' method's handler.
        Return Long.Parse(Trim(m_strListNo), Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function WriteImage(ByVal Image As System.Windows.Forms.PictureBox) As Byte()
        On Error GoTo err_label
        Dim ms As New System.IO.MemoryStream
        ' RawFormat keeps the image's own encoding, so a loaded JPEG is stored as JPEG rather than
        ' converted.
        Image.Image.Save(ms, Image.Image.RawFormat)
        Dim buf As Byte() = ms.ToArray
        ms.Close()
        ms.Dispose()
        ms = Nothing
        Return buf
' Errors fall through to the end of the function, which then returns Nothing.
err_label:
        Err.Clear()
    End Function

End Class
