''' <summary>
''' A splash form with two modes, selected by m_blnOnlyDisplay before it loads. In normal mode, Load
''' clears the shared link flag, backdates the last database link time and loads parameters, and
''' Timer1 closes the form once other code sets the link flag to True. In display-only mode, the
''' shared state is left alone, and Escape or a panel click closes the form. An optional splash.jpg
''' in the startup folder replaces the panel background.
''' </summary>
Public NotInheritable Class frmSplashScreen
    Public m_blnOnlyDisplay As Boolean = False '仅仅作为显示内容，不跟随主系统的显示而显示

    Private Sub frmSplashScreen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrHand
        If m_blnOnlyDisplay Then
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Function LoadConfigPath() As String
        On Error GoTo ErrHand
        Dim strRtn As String = ""
        Dim strTemp As String = ""

        strTemp = Trim(System.Windows.Forms.Application.StartupPath.ToString())
        ' Mid$ with the start at the length returns the last character, so "C:\App" becomes
        ' "C:\App\". An empty path makes Mid$ fail, and the handler then returns "".
        If (Mid$(strTemp, strTemp.Length) <> "\") Then strTemp = strTemp + "\"

        LoadConfigPath = strTemp
        Exit Function
ErrHand:
        Err.Clear()
        LoadConfigPath = strRtn
    End Function

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand
        Dim strReadFromFile As String
        Dim imgReadFromFile As Image
        Dim imgResult As Bitmap

        If Me.m_blnOnlyDisplay = False Then
            '初始化时，将连接好的LINE关闭
            main_blnHaveLinkToSystem = False
            '连接上数据库时间为1小时前，以保证第一次连接数据库
            main_LastDBLinkTime = Now.AddHours(-1)
        End If

        strReadFromFile = Me.LoadConfigPath + "splash.jpg"
        If Me.JugedFileExists(strReadFromFile) Then
            ' Any image error jumps to ImgErr, which resumes at ImgDone, so a bad file only leaves
            ' the default background.
            On Error GoTo ImgErr
            imgReadFromFile = Image.FromFile(strReadFromFile)
            ' Copying into a new Bitmap lets the loaded image be disposed, which releases the lock
            ' that Image.FromFile holds on the file.
            imgResult = New Bitmap(imgReadFromFile)
            imgReadFromFile.Dispose()
            Me.Panel1.BackgroundImage = imgResult
        End If
ImgDone:
        On Error GoTo ErrHand

        ' Set up the dialog text at runtime according to the application's assembly information.  

        '如果标题设置为空，则使用 AssemblyName 属性。这在测试中很有用，因为程序集名称可更方便地标识测试程序集。
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Format version information.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright

        If Me.m_blnOnlyDisplay = False Then
            main_ParamList.LoadParamInfor()
        End If
        Exit Sub
ImgErr:
        Err.Clear()
        Resume ImgDone
ErrHand:
        Err.Clear()
        ' Resume Next skips the failing statement and continues, so one bad label does not stop
        ' the rest of the load.
        Resume Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHand
        If Me.m_blnOnlyDisplay = False Then
            ' The form stays open until other code sets main_blnHaveLinkToSystem; Load has just
            ' cleared it.
            If main_blnHaveLinkToSystem = True Then
                Me.Timer1.Enabled = False
                Me.Close()
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        If Me.m_blnOnlyDisplay = True Then
            Me.Close()
        End If
    End Sub

    Private Function JugedFileExists(ByVal p_strFileName As String) As Boolean
        On Error GoTo ErrHand
        Dim blnResult As Boolean = False
        Dim objFileInfo As System.IO.FileInfo

        ' FileInfo throws on a malformed path, and the handler then reports False.
        objFileInfo = New System.IO.FileInfo(p_strFileName)
        If objFileInfo.Exists = True Then
            JugedFileExists = True
        Else
            JugedFileExists = blnResult
        End If
        Exit Function
ErrHand:
        Err.Clear()
        JugedFileExists = blnResult
    End Function

End Class
