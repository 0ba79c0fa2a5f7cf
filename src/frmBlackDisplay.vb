''' <summary>
''' Shows the newest blacklist record for one person in read-only controls. The caller sets the
''' three public fields before showing the form, because the lookup runs during Load. Load resets
''' every control to blank and fills the sex choices, then InitBlackListInform queries TR_BlackList
''' by ID number or by name and copies the top row into the text boxes, combos, checkbox, labels and
''' picture box. Errors are cleared rather than raised, so a failed lookup leaves the Load defaults
''' showing.
''' </summary>
Public Class frmBlackDisplay

    Public m_strManName As String
    Public m_strManIDNo As String
    ''' <summary>
    ''' When True the query matches BlackIDNo against m_strManIDNo; otherwise it matches BlackName
    ''' against m_strManName.
    ''' </summary>
    Public m_blnByManIDNo As Boolean

    Private Sub frmBlackDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape acts like the close button only while that button is enabled.
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBlackDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to ErrorDescri, which clears it, so the form still opens with whatever
        ' was filled before the failure.
        On Error GoTo ErrorDescri
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        CheckBox1.Checked = False
        LabelT1.Text = ""
        ' Defaults to the current chain as "number|name"; a found record replaces it.
        LabelT3.Text = main_ParamList.m_strCurrentChainNo & "|" & main_ParamList.m_strCurrentChainName

        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("男")
        ComboBox1.Items.Add("女")
        ' The ID type list starts with only a blank entry; the record's ID type is appended when
        ' the lookup finds one.
        ComboBox2.Items.Add("")

        ComboBox1.Text = ""
        ComboBox2.Text = ""

        InitBlackListInform()
        Exit Sub
ErrorDescri:
        Err.Clear()
    End Sub

    Private Sub InitBlackListInform()
        On Error GoTo ErrorDescri
        If m_blnByManIDNo Then
            ' Doubling single quotes keeps an apostrophe in the value inside the SQL literal, and
            ' TOP 1 with ORDER BY ListNo DESC picks the highest-numbered entry, e.g. ListNo 7 over
            ' 3 for the same ID.
            sqlstr = "SELECT TOP 1 ListNo,Chain_No,Chain_Name,TradeTime,TradeMan,BlackName,BlackSex,BlackIDType,BlackIDNo,Remarks,PhotoFlag,BlackPhoto" _
                  & " FROM TR_BlackList WHERE BlackIDNo='" & Replace(Trim(m_strManIDNo), "'", "''") & "' ORDER BY ListNo DESC"
        Else
            sqlstr = "SELECT TOP 1 ListNo,Chain_No,Chain_Name,TradeTime,TradeMan,BlackName,BlackSex,BlackIDType,BlackIDNo,Remarks,PhotoFlag,BlackPhoto" _
                  & " FROM TR_BlackList WHERE BlackName='" & Replace(Trim(m_strManName), "'", "''") & "' ORDER BY ListNo DESC"
        End If
        mds = GetDateSet(sqlstr, True, False)
        ' A Nothing result, no tables or no rows all skip filling, leaving every control at its
        ' Load value.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BlackName")) = False Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("BlackName"))
                    Else
                        TextBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BlackIDNo")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("BlackIDNo"))
                    Else
                        TextBox2.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox3.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BlackSex")) = False Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("BlackSex"))
                    Else
                        ComboBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BlackIDType")) = False Then
                        ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(0).Item("BlackIDType")))
                        ComboBox2.Text = Trim(mds.Tables(0).Rows(0).Item("BlackIDType"))
                    Else
                        ComboBox2.Text = ""
                    End If
                    CheckBox1.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0).Item("PhotoFlag")) = False Then
                        ' Any positive PhotoFlag ticks the box; zero, negative or NULL leave it
                        ' cleared.
                        If mds.Tables(0).Rows(0).Item("PhotoFlag") > 0 Then
                            CheckBox1.Checked = True
                        End If
                    End If
                    Dim dateTemp As Date
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then
                        dateTemp = mds.Tables(0).Rows(0).Item("TradeTime")
                        LabelT1.Text = dateTemp.ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        LabelT1.Text = ""
                    End If
                    Dim str_ChainID As String
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) = False Then
                        str_ChainID = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                    Else
                        str_ChainID = ""
                    End If
                    ' A chain number gives "number|name", or just the number when the name is
                    ' NULL; an empty or NULL number shows 所有分店 instead.
                    If str_ChainID.Length > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) = False Then
                            str_ChainID = str_ChainID & "|" & Trim(mds.Tables(0).Rows(0).Item("Chain_Name"))
                        End If
                    Else
                        str_ChainID = "所有分店"
                    End If
                    LabelT3.Text = str_ChainID
                    ' Stored photo bytes are decoded through a memory stream; data that is not a
                    ' valid image raises and jumps to the handler, leaving the previous image.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BlackPhoto")) = False Then
                        Dim b As Byte()
                        b = mds.Tables(0).Rows(0).Item("BlackPhoto")
                        Dim mstream As New System.IO.MemoryStream(b)
                        PictureBox1.Image = System.Drawing.Bitmap.FromStream(mstream)
                    Else
                        PictureBox1.Image = Nothing
                    End If
                End If
            End If
            ' Clearing empties the dataset's tables once the values have been copied into the
            ' controls.
            mds.Clear()
        End If
        Exit Sub
ErrorDescri:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads an image file into the given picture box and makes it visible; any error, such as a
    ''' missing file, leaves both image and visibility unchanged.
    ''' </summary>
    Private Sub ShowManPictureOnly(ByVal p_pboxTemp As PictureBox, ByVal p_strFileName As String)
        On Error GoTo errHandle
        Dim strFileName As String = p_strFileName
        Dim fsTemp As New System.IO.FileStream(strFileName, IO.FileMode.Open, IO.FileAccess.Read)
        Using fsTemp
            ' The upper bound is Length minus one, so a 1024-byte file gives indexes 0 to 1023,
            ' exactly its size.
            Dim Buf(fsTemp.Length - 1) As Byte
            fsTemp.Read(Buf, 0, fsTemp.Length)
            fsTemp.Close()
            Dim ms As New System.IO.MemoryStream(Buf)
            ' The bitmap is built from the in-memory copy, so the file can be closed without
            ' affecting the image.
            p_pboxTemp.Image = System.Drawing.Bitmap.FromStream(ms)
        End Using
        p_pboxTemp.Visible = True

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

End Class
