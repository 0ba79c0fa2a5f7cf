Option Strict Off
Option Explicit On
' Stand-in for AppConfigLib.dll, the outside settings library that the login window's settings
' button (frmLogin.ButtonX3) loads from the program's folder by file name and calls as
' AppConfigLib.AppConfig.ShowConfig("", 1). The real library can't be had. This one shows the
' connection settings that the program reads at its start: the data host's address (the endpoint of
' the program's web-service client in its config file) and the workstation items LoadParamInfor
' reads (LocalServerIP, SERVER_DBPSW, intDataSourceType, strLocalChainNo, strLocalChainName). It
' writes them to the program's own config file and returns True when saved, False when cancelled;
' the program uses them at its next start.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml

Namespace AppConfigLib

    Public Class AppConfig

        ''' <summary>
        ''' p_strConfigFile: the config file to edit, empty for the running program's own
        ''' (HotelRoomT6.exe.config); p_intType: taken as the program passes it (1), not used.
        ''' </summary>
        Public Function ShowConfig(ByVal p_strConfigFile As String, ByVal p_intType As Integer) As Boolean
            Dim strFile As String = p_strConfigFile
            If strFile Is Nothing OrElse strFile.Trim().Length = 0 Then strFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            Dim doc As New XmlDocument()
            doc.Load(strFile)
            Dim elemEndpoint As XmlElement = CType(doc.SelectSingleNode("//system.serviceModel/client/endpoint"), XmlElement)
            Using frm As New frmConnectSet
                If elemEndpoint IsNot Nothing Then
                    Dim objUri As New Uri(elemEndpoint.GetAttribute("address"))
                    frm.TextBoxHost.Text = objUri.Host
                    frm.TextBoxPort.Text = objUri.Port.ToString()
                End If
                frm.TextBoxDBServer.Text = GetItem(doc, "LocalServerIP")
                frm.TextBoxDBPswd.Text = GetItem(doc, "SERVER_DBPSW")
                frm.ComboBoxType.SelectedIndex = If(GetItem(doc, "intDataSourceType").Trim() = "0", 0, 1)
                frm.TextBoxChainNo.Text = GetItem(doc, "strLocalChainNo")
                frm.TextBoxChainName.Text = GetItem(doc, "strLocalChainName")
                If frm.ShowDialog() <> DialogResult.OK Then Return False
                If elemEndpoint IsNot Nothing Then
                    Dim objBuilder As New UriBuilder(elemEndpoint.GetAttribute("address"))
                    objBuilder.Host = frm.TextBoxHost.Text.Trim()
                    objBuilder.Port = CInt(frm.TextBoxPort.Text.Trim())
                    elemEndpoint.SetAttribute("address", objBuilder.Uri.AbsoluteUri)
                End If
                SetItem(doc, "LocalServerIP", frm.TextBoxDBServer.Text.Trim())
                SetItem(doc, "SERVER_DBPSW", frm.TextBoxDBPswd.Text)
                SetItem(doc, "intDataSourceType", frm.ComboBoxType.SelectedIndex.ToString())
                SetItem(doc, "strLocalChainNo", frm.TextBoxChainNo.Text.Trim())
                SetItem(doc, "strLocalChainName", frm.TextBoxChainName.Text.Trim())
            End Using
            doc.Save(strFile)
            Return True
        End Function

        Private Shared Function GetItem(ByVal doc As XmlDocument, ByVal strKey As String) As String
            Dim elem As XmlElement = CType(doc.SelectSingleNode("//appSettings/add[@key='" & strKey & "']"), XmlElement)
            If elem Is Nothing Then Return ""
            Return elem.GetAttribute("value")
        End Function

        Private Shared Sub SetItem(ByVal doc As XmlDocument, ByVal strKey As String, ByVal strValue As String)
            Dim elem As XmlElement = CType(doc.SelectSingleNode("//appSettings/add[@key='" & strKey & "']"), XmlElement)
            If elem Is Nothing Then
                elem = doc.CreateElement("add")
                elem.SetAttribute("key", strKey)
                doc.SelectSingleNode("//appSettings").AppendChild(elem)
            End If
            elem.SetAttribute("value", strValue)
        End Sub
    End Class

    ''' <summary>The settings dialog: one row a setting, 保存 and 取消.</summary>
    Friend Class frmConnectSet
        Inherits Form

        Friend TextBoxHost As New TextBox With {.Name = "TextBoxHost"}
        Friend TextBoxPort As New TextBox With {.Name = "TextBoxPort"}
        Friend TextBoxDBServer As New TextBox With {.Name = "TextBoxDBServer"}
        Friend TextBoxDBPswd As New TextBox With {.Name = "TextBoxDBPswd", .PasswordChar = "*"c}
        Friend ComboBoxType As New ComboBox With {.Name = "ComboBoxType", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend TextBoxChainNo As New TextBox With {.Name = "TextBoxChainNo"}
        Friend TextBoxChainName As New TextBox With {.Name = "TextBoxChainName"}
        Friend WithEvents ButtonSave As New Button With {.Name = "ButtonSave", .Text = "保存"}
        Friend ButtonCancel As New Button With {.Name = "ButtonCancel", .Text = "取消", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Name = "frmConnectSet"
            Me.Text = "系统连接设置"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ClientSize = New Size(360, 300)
            ComboBoxType.Items.AddRange(New Object() {"0 - 直接连接数据库", "1 - 远程数据服务(GXIF)"})
            AddRow(0, "数据服务地址:", TextBoxHost)
            AddRow(1, "数据服务端口:", TextBoxPort)
            AddRow(2, "连接方式:", ComboBoxType)
            AddRow(3, "数据库服务器:", TextBoxDBServer)
            AddRow(4, "数据库密码:", TextBoxDBPswd)
            AddRow(5, "本店编号:", TextBoxChainNo)
            AddRow(6, "本店名称:", TextBoxChainName)
            ButtonSave.SetBounds(170, 260, 80, 26)
            ButtonCancel.SetBounds(260, 260, 80, 26)
            Me.Controls.Add(ButtonSave)
            Me.Controls.Add(ButtonCancel)
            Me.AcceptButton = ButtonSave
            Me.CancelButton = ButtonCancel
        End Sub

        Private Sub AddRow(ByVal intRow As Integer, ByVal strCaption As String, ByVal ctl As Control)
            Me.Controls.Add(New Label With {.Text = strCaption, .Bounds = New Rectangle(16, 20 + intRow * 34, 110, 22), .TextAlign = ContentAlignment.MiddleRight})
            ctl.SetBounds(132, 18 + intRow * 34, 208, 24)
            Me.Controls.Add(ctl)
        End Sub

        Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSave.Click
            Dim intPort As Integer
            If TextBoxHost.Text.Trim().Length = 0 OrElse Not Integer.TryParse(TextBoxPort.Text.Trim(), intPort) OrElse intPort < 1 OrElse intPort > 65535 Then
                MessageBox.Show("请输入数据服务的地址和端口(1-65535)！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Me.DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
