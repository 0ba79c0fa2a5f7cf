' Prints the rows of the ListView passed in through m_objListView as a titled one-page text
' listing, and remembers a chosen printer for each list. On load, the form builds a config key
' from the nearest ancestor whose name starts with "FRM" plus the list view's name. It reads the
' printer name saved under that key and applies it, sets fixed portrait margins and shows the
' printer in the caption. The buttons pick a printer, save it as this list's default, preview, or
' print and close. PrintPage draws every row on a single page.
Imports System.Drawing.Printing

Public Class frmPOSPrinter2
    ''' <summary>
    ''' The caller must set this before the form loads, because Load reads its Name and Font without
    ''' a null check.
    ''' </summary>
    Public m_objListView As ListView
    Public m_blnUpdateFlag As Boolean
    Public m_strReportTitle As String
    ''' <summary>
    ''' Config key, for example a form "frmSales" holding list "lvItems" gives "frmSaleslvItems";
    ''' the misspelt name is used throughout.
    ''' </summary>
    Private m_strReprotFormName As String
    '默认打印机名称
    Private m_strDefPrinterName As String
    '原字体
    Private m_lvOldFont As Font
    '新字体
    Private m_lvNewFont As Font
    Private m_blnStartPrint As Boolean = True
    Private Sub frmPOSPrinter2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form, and F1 prints only while the print button is enabled.
            ButtonX3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If ButtonX2.Enabled Then
                ButtonX2_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmPOSPrinter2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the ancestor name must exist before the list name is appended and the
        ' config is read, and the saved printer must be applied before the caption shows it.
        GetListViewConfigName()
        '添加LIST名称
        m_strReprotFormName = m_strReprotFormName & m_objListView.Name
        m_lvOldFont = m_objListView.Font
        ReadReportConfigSub()
        SetDefPrinterName()
        Call InitPrinterPapeSet()
        DisplayCurrentPrinter()
    End Sub
    Private Sub SetDefPrinterName()
        On Error GoTo L0
        ' An empty name leaves PrintDocument1 on its current printer, and an invalid name is
        ' ignored by the error handler.
        If m_strDefPrinterName = "" Then Exit Sub
        PrintDocument1.PrinterSettings.PrinterName = m_strDefPrinterName
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub DisplayCurrentPrinter()
        On Error GoTo L0
        LabelReport1.Text = "[" & m_strReportTitle & "]打印选项..."
        Me.Text = "打印选项设置.." & "[" & Trim(PrintDocument1.PrinterSettings.PrinterName) & "]"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub InitPrinterPapeSet()
        ' Margins are in hundredths of an inch; ButtonX5 re-applies the same values after the
        ' printer dialog replaces the page settings.
        With PrintDocument1
            '纸张纵向
            .DefaultPageSettings.Landscape = False
            '下边距
            .DefaultPageSettings.Margins.Bottom = 1
            '右边距
            .DefaultPageSettings.Margins.Right = 0
            '上边距
            .DefaultPageSettings.Margins.Top = 10
            '左边距
            .DefaultPageSettings.Margins.Left = 0
        End With
    End Sub
    Private Sub ReadReportConfigSub()
        On Error GoTo L0
        Dim l_strValue As String
        Dim l_int As Integer

        ' Starts from PrintDocument1's current printer, so an empty stored string keeps that
        ' printer.
        m_strDefPrinterName = GetDefPrinterName()

        l_strValue = Trim$(ReadReportConfig(m_strReprotFormName))
        If Len(l_strValue) < 1 Then Exit Sub

        '读取默认打印机名称-------------
        l_int = InStr(1, l_strValue, "/*/,")
        If l_int > 0 Then
            m_strDefPrinterName = Mid(l_strValue, 1, l_int - 1)
        Else
            m_strDefPrinterName = ""
        End If

        '------------------
        l_strValue = Mid$(l_strValue, l_int + 4)
        If Len(l_strValue) < 2 Then Exit Sub

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub SaveReportConfigSub()
        On Error GoTo L0
        Dim l_str As String
        '-----默认打印机名称------------
        m_strDefPrinterName = GetDefPrinterName()
        l_str = ""
        l_str = l_str & m_strDefPrinterName & "/*/,"
        '保存数据打印机默认设置
        SaveReportConfig(m_strReprotFormName, l_str)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Function GetDefPrinterName() As String
        On Error GoTo L0
        '获得默认打印机名称
        Dim l_strDef As String
        ' Pre-set so that a failure reading PrinterSettings returns an empty string.
        l_strDef = ""
        l_strDef = PrintDocument1.PrinterSettings.PrinterName
        '取得默认打印机
        GetDefPrinterName = l_strDef
        Exit Function
L0:
        Err.Clear()
        GetDefPrinterName = l_strDef
    End Function
    Private Sub GetListViewConfigName()
        On Error GoTo L0

        ' Checks up to five ancestor levels and stops at the first name longer than three
        ' characters that starts with "FRM" in any case. If none match, the last name tried stays
        ' as the key. A missing Parent jumps to L0 before the assignment, leaving the previous
        ' level's name.
        m_strReprotFormName = Trim(m_objListView.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If

        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If

        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If

        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If

        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        ' Saves the current printer under this list's key, then restores the fixed margins.
        SaveReportConfigSub()
        Call InitPrinterPapeSet()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        On Error GoTo L0
        '打印事件函数
        Dim l_scbl As Single '横向比例
        Dim l_scbl2 As Single '纵向比例
        Dim l_font As Font '标题字体
        Dim l_font1 As Font '节点字体
        Dim l_fontSmall As Font '底部字体

        Dim l_item As Integer
        Dim l_subitem As Integer
        Dim l_itemY As Integer
        Dim l_subItemX As Long
        Dim l_blnBold As Boolean
        Dim l_y As Single
        l_scbl = 1
        l_scbl2 = 1
        ' The three fonts and the pen are created on every page call and freed at the end or in
        ' L0.
        l_font = New Font("宋体", 13, FontStyle.Regular Or FontStyle.Bold)
        l_font1 = New Font("宋体", 9, FontStyle.Regular Or FontStyle.Bold)
        l_fontSmall = New Font("宋体", 9, FontStyle.Regular)
        Dim myPen As Pen = New Pen(Drawing.Color.Black)
        Dim l_ColumnCount As Integer
        Dim l_scbl1 As Single = 1

        Dim l_strName As String = "打印测试文字信息"
        Dim l_itemHeight As Single
        Dim l_xStart, l_yStart As Single
        Dim l_y1, l_y2 As Single

        Dim l_str As String

        l_yStart = 20
        l_xStart = 15

        l_itemHeight = l_font.GetHeight(e.Graphics)

        l_y2 = 300

        l_y = l_yStart

        ' The title is indented four spaces at (15,20); rows start 1.5 title line heights below
        ' it.
        e.Graphics.DrawString("    " & Me.m_strReportTitle, l_font, Brushes.Black, l_xStart, l_y)

        l_y = l_y + l_itemHeight * 1.5

        l_itemY = Me.m_objListView.Items.Count
        l_ColumnCount = Me.m_objListView.Columns.Count

        If l_itemY > 0 Then
            ' Each row advances by the small font's height plus 8 units.
            l_itemHeight = l_fontSmall.GetHeight(e.Graphics) + 8
            l_y1 = 0
            For l_item = 0 To l_itemY - 1
                l_strName = Me.m_objListView.Items(l_item).Text
                l_str = CStr(Me.m_objListView.Items(l_item).Tag)
                '取加粗设置
                If Me.m_objListView.Items(l_item).Font.Bold Then
                    l_blnBold = True
                Else
                    l_blnBold = False
                End If

                ' An item Tag of "--" or "-*-" draws a solid or dotted rule from x 15 to x 300
                ' instead of text and advances only 0.4 of a row height. l_y1 stays 0, so the rule
                ' sits at the row's top.
                If l_str = "--" Then
                    myPen.DashStyle = Drawing2D.DashStyle.Solid
                    e.Graphics.DrawLine(myPen, l_xStart, l_y + l_y1, l_y2, l_y + l_y1)
                    '打印下划线
                    l_y = l_y + l_itemHeight * 0.4
                ElseIf l_str = "-*-" Then
                    myPen.DashStyle = Drawing2D.DashStyle.Dot
                    e.Graphics.DrawLine(myPen, l_xStart, l_y + l_y1, l_y2, l_y + l_y1)
                    '打印下划线
                    l_y = l_y + l_itemHeight * 0.4
                Else
                    '第一列
                    '取字符
                    If l_blnBold Then
                        e.Graphics.DrawString(l_strName, l_font1, Brushes.Black, l_xStart, l_y)
                    Else
                        e.Graphics.DrawString(l_strName, l_fontSmall, Brushes.Black, l_xStart, l_y)
                    End If
                    If l_ColumnCount > 1 Then
                        '第二列..循环
                        l_subItemX = l_xStart
                        ' Columns are placed at cumulative list view column widths, used unscaled
                        ' as page units. For example, column 0 of width 120 puts column 1 at 135,
                        ' and column 1 of width 60 puts column 2 at 195.
                        l_subItemX = l_subItemX + Me.m_objListView.Columns.Item(0).Width * l_scbl
                        '循环画
                        For l_subitem = 2 To l_ColumnCount
                            ' Columns 3 or fewer units wide are skipped and do not advance x, so
                            ' effectively hidden columns are not printed.
                            If Me.m_objListView.Columns.Item(l_subitem - 1).Width > 3 Then
                                '取字符
                                If l_subitem - 1 < Me.m_objListView.Items.Item(l_item).SubItems.Count Then
                                    l_strName = Me.m_objListView.Items.Item(l_item).SubItems(l_subitem - 1).Text
                                Else
                                    l_strName = ""
                                End If
                                '取加粗设置
                                If l_blnBold Then
                                    e.Graphics.DrawString(l_strName, l_font1, Brushes.Black, l_subItemX, l_y)
                                Else
                                    e.Graphics.DrawString(l_strName, l_fontSmall, Brushes.Black, l_subItemX, l_y)
                                End If
                                l_subItemX = l_subItemX + Me.m_objListView.Columns.Item(l_subitem - 1).Width * l_scbl1
                            End If
                        Next
                    End If
                    l_y = l_y + l_itemHeight
                End If

            Next
        End If

        '是否为最后一页，否则无限循环了
        e.HasMorePages = False
        l_fontSmall.Dispose()
        l_fontSmall = Nothing
        l_font1.Dispose()
        l_font1 = Nothing
        l_font.Dispose()
        l_font = Nothing
        myPen.Dispose()
        myPen = Nothing

        Exit Sub

' On a drawing error, the page keeps what was drawn so far, the drawing objects are freed and the
' error is cleared.
L0:
        l_fontSmall.Dispose()
        l_fontSmall = Nothing
        If l_font1 IsNot Nothing Then l_font1.Dispose()
        l_font1 = Nothing
        l_font.Dispose()
        l_font = Nothing
        myPen.Dispose()
        myPen = Nothing

        Err.Clear()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Prints straight to PrintDocument1 without preview and closes the form.
        m_blnStartPrint = True
        PrintDocument1.Print()
        Me.Close()

    End Sub
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        ' The dialog opens on the current settings. On OK, the printer and its default page
        ' settings are copied back, which resets the margins, so they are set again below;
        ' orientation comes from the dialog.
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DefaultPageSettings = PrintDialog1.PrinterSettings.DefaultPageSettings
            '默认打印设置
            PrintDocument1.DefaultPageSettings.Margins.Left = 0
            PrintDocument1.DefaultPageSettings.Margins.Top = 10
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 1
            PrintDocument1.DefaultPageSettings.Margins.Right = 0
            DisplayCurrentPrinter()
        End If
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub
    Private Sub ButtonX6_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX6.Click
        m_blnStartPrint = True
        ' Preview keeps this form open afterwards, unlike printing.
        PrintButtonClick(True)
    End Sub
    Private Sub PrintButtonClick(p_blnPreview As Boolean)
        On Error GoTo L0
        ' Passing False prints and closes the form; True shows a maximized preview at 100% zoom.
        If p_blnPreview = False Then
            Me.PrintDocument1.Print()
            Me.Close()
            Exit Sub
        End If

        '----------打印预览-----------
        PrintPreviewDialog1.Document = Me.PrintDocument1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.Icon = Me.Icon
        PrintPreviewDialog1.ShowDialog()


        Exit Sub
L0:
        ' Any error in printing or preview is shown in an exclamation message box titled "错误".
        MsgBox(Err().Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Sub
End Class
