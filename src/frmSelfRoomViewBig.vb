' Shows the image files for one room type enlarged, one at a time, with left and right buttons
' that step through them. On load it adds the full paths of JPG, GIF, BMP and PNG files from the
' RoomImages subfolder named by m_strRoomType to ListBox1, then shows the first one as the picture
' box background. m_intSelImgIndex tracks which list entry is shown, so m_strRoomType must be set
' before the form loads. Runtime errors are cleared without any message.
Option Strict Off
Option Explicit On

Public Class frmSelfRoomViewBig

    Public m_strRoomNo As String
    Public m_strRoomType As String

    Private Sub frmSelfRoomViewBig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshRoomTypePicList()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub
    Private Sub frmSelfRoomViewBig_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo err_Renamed
        PictureBox1.Width = Me.ClientSize.Width - PictureBox1.Left
        ' The picture fills the client area above the bottom panel with a 3-pixel gap, and the
        ' buttons sit 30 pixels either side of the panel's centre; with a 400-wide panel and an
        ' 80-wide ButtonL, ButtonL.Left is 90 and ButtonR.Left is 230.
        PictureBox1.Height = Me.ClientSize.Height - PanelBottom.Height - 3
        ButtonL.Left = CInt(PanelBottom.Width / 2 - ButtonL.Width - 30)
        ButtonR.Left = CInt(PanelBottom.Width / 2 + 30)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomTypePicList()
        On Error GoTo err_Renamed
        Dim strFilePathRoot As String
        Dim strFileFullname As String
        Dim strFileName As String
        strFilePathRoot = Trim(main_ParamList.m_strAppPath) & "\RoomImages\" & m_strRoomType & "\"

        If strFilePathRoot.Length > 10 Then

            Dim m_MyDirectoryInfo As New IO.DirectoryInfo(strFilePathRoot)

            For Each m_MyFileInfo As IO.FileInfo In m_MyDirectoryInfo.GetFiles("*.*")
                strFileName = Trim(m_MyFileInfo.Name)
                strFileFullname = Trim(m_MyFileInfo.FullName)
                If strFileName.Length > 3 Then
                    ' Mid is 1-based, so this keeps the last three characters; "a.jpg" gives
                    ' "JPG", while "a.jpeg" gives "PEG" and is skipped.
                    strFileName = UCase(Mid(strFileName, strFileName.Length - 2))
                    If strFileName = "JPG" Or strFileName = "GIF" Or strFileName = "BMP" Or strFileName = "PNG" Then
                        ListBox1.Items.Add(strFileFullname)
                    End If
                End If
            Next
        End If
        If ListBox1.Items.Count > 0 Then m_intSelImgIndex = 0
        ' With an empty list the index stays 0, Items(0) raises an error and the handler leaves no
        ' image shown.
        strFileFullname = Trim(ListBox1.Items(m_intSelImgIndex).ToString)
        PictureBox1.BackgroundImage = Image.FromFile(strFileFullname)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Index into ListBox1 of the image currently shown.
    ''' </summary>
    Private m_intSelImgIndex As Integer = 0
    Private Sub RefreshPicture(ByVal p_blnNext As Boolean)
        On Error GoTo err_Renamed
        Dim strFileFullname As String
        If ListBox1.Items.Count > 0 Then

            If p_blnNext = True Then
                ' Both directions wrap: with 3 images, Next from index 2 goes to 0 and Previous
                ' from 0 goes to 2.
                If m_intSelImgIndex < ListBox1.Items.Count - 1 Then
                    m_intSelImgIndex += 1
                    strFileFullname = Trim(ListBox1.Items(m_intSelImgIndex).ToString)
                    ShowPicture(strFileFullname)
                Else
                    m_intSelImgIndex = 0
                    strFileFullname = Trim(ListBox1.Items(m_intSelImgIndex).ToString)
                    ShowPicture(strFileFullname)
                End If
            Else
                If m_intSelImgIndex > 0 Then
                    m_intSelImgIndex -= 1
                    strFileFullname = Trim(ListBox1.Items(m_intSelImgIndex).ToString)
                    ShowPicture(strFileFullname)
                Else
                    m_intSelImgIndex = ListBox1.Items.Count - 1
                    strFileFullname = Trim(ListBox1.Items(m_intSelImgIndex).ToString)
                    ShowPicture(strFileFullname)
                End If
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ShowPicture(ByVal p_strFileFullname As String)
        ' The old image is disposed only after the new one is assigned, releasing the file that
        ' Image.FromFile holds open; if loading fails, the error goes to RefreshPicture's handler
        ' and the old image stays.
        Dim imgOld As Image = PictureBox1.BackgroundImage
        PictureBox1.BackgroundImage = Image.FromFile(p_strFileFullname)
        If imgOld IsNot Nothing Then imgOld.Dispose()
    End Sub

    Private Sub ButtonL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL.Click
        RefreshPicture(False)
    End Sub

    Private Sub ButtonR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR.Click
        RefreshPicture(True)
    End Sub

End Class
