' Shows one person's identity details, masking the name, ID number and address when the matching
' m_blnGuestDesensitize flags are set, then loads their photo from TR_ManID_List. Callers set the
' public fields before showing the form. Load fills the labels and starts Timer1, whose first tick
' runs the photo query, so the form appears before the lookup. Escape or Button1 closes it.
Imports DevComponents.DotNetBar
Imports System.IO
Public Class frmManIDPhoto

    Public m_strManName As String
    Public m_strManSex As String, m_strManID As String, m_strBorth As String
    Public m_strAddress As String, m_strNation As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub frmManIDPhoto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Button1_Click(sender, e)
        End Select
    End Sub

    Private Sub frmManIDPhoto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If main_ParamList.m_blnGuestDesensitize(0) Then
            ' Names longer than two characters keep their first and last character around one
            ' star, e.g. "ABCDE" gives "A*E"; shorter names keep only the first character plus a
            ' star.
            If m_strManName.Length > 2 Then
                LabelT1.Text = Mid$(m_strManName, 1, 1) & "*" & Mid$(m_strManName, m_strManName.Length, 1)
            Else
                LabelT1.Text = Mid$(m_strManName, 1, 1) & "*"
            End If
        Else
            LabelT1.Text = Trim(m_strManName)
        End If
        If main_ParamList.m_blnGuestDesensitize(1) Then
            ' Keeps the first four characters, eight stars, then the last three, since Mid$ is
            ' 1-based: an 18-character ID starts its tail at character 16.
            LabelT4.Text = Mid$(m_strManID, 1, 4) & "********" & Mid$(m_strManID, m_strManID.Length - 2)
        Else
            LabelT4.Text = Trim(m_strManID)
        End If
        If main_ParamList.m_blnGuestDesensitize(3) Then
            ' Keeps the first ten characters and adds nine stars, whatever the address length.
            LabelT6.Text = Mid$(m_strAddress, 1, 10) & "*********"
        Else
            LabelT6.Text = Trim(m_strAddress)
        End If
        LabelT2.Text = Trim(m_strManSex) : LabelT3.Text = Trim(m_strNation) : LabelT5.Text = Trim(m_strBorth)
        Timer1.Enabled = True
    End Sub

    Private Function DisplayPhotoImage(ByVal p_strManID As String) As Boolean
        ' Any error jumps to L0, so the function returns False and the picture box stays
        ' unchanged.
        On Error GoTo L0
        Dim ManPhoto() As Byte
        Dim MStream As MemoryStream
        DisplayPhotoImage = False
        System.GC.Collect()
        ManPhoto = Nothing
        sqlstr = "SELECT ManPhoto FROM TR_ManID_List " & _
                 "WHERE ManIDNo='" & Replace(Trim(p_strManID), "'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A null photo leaves ManPhoto as Nothing, so no image is set.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ManPhoto")) Then
                        ManPhoto = CType(mds.Tables(0).Rows(0).Item("ManPhoto"), Byte())
                    End If
                End If
            End If
            mds.Clear()
        End If
        If Not ManPhoto Is Nothing Then
            MStream = New MemoryStream(ManPhoto)
            ' Image.FromStream needs its stream to stay open while the image is in use, so MStream
            ' is not closed here.
            Me.PictureBox1.Image = Image.FromStream(MStream)
            DisplayPhotoImage = True
            Exit Function
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this tick run only once.
        Timer1.Enabled = False
        Call DisplayPhotoImage(m_strManID)
    End Sub
End Class
