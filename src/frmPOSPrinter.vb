Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic

Public Class frmPOSPrinter

    Public Sub New()
        '语法：根据窗体创构函数自动产生。这个调用是Windows窗体设计器需要。
        InitializeComponent()
        '语法：在InitializeComponent 调用后添加任何初始做化代码
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, because Load reads its parents, name and font.
    ''' </summary>
    Public m_objListView As ListView
    Public m_blnUpdateFlag As Boolean
    Public m_strReportTitle As String   '报表标题

    ''' <summary>
    ''' Config key: a parent form name with the ListView name appended, e.g. "frmSales" + "lvDetail"
    ''' gives "frmSaleslvDetail".
    ''' </summary>
    Private m_strReprotFormName As String
    Private m_strDefPrinterName As String
    Private m_lvOldFont As Font
    Private m_lvNewFont As Font

    Private m_blnStartPrint As Boolean = True
    ''' <summary>
    ''' Margins in hundredths of an inch; they default to 1 until a saved config overrides them.
    ''' </summary>
    Private m_ingPageLeft As Integer = 1
    Private m_intPageTop As Integer = 1

    Private Sub frmPOSPrinter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call ButtonX3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 AndAlso ButtonX2.Enabled = True Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPOSPrinter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetListViewConfigName()
        ' GetListViewConfigName has already put the owning form's name here, so the key stays
        ' distinct per form and per list.
        m_strReprotFormName += m_objListView.Name
        m_lvOldFont = m_objListView.Font
        ' The setup is deferred to Timer1_Tick, which runs once after Load returns.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        ' Disabling first makes this setup run only on the first tick.
        Timer1.Enabled = False

        ' The order matters. Base settings come from the dialog first, then the saved printer name
        ' and margins are read and applied. Applying the margins last keeps the settings copy from
        ' replacing them.
        Call InitPrinterPapeSet1()
        Call ReadReportConfigSub()
        Call SetDefPrinterName()
        Call InitPrinterPapeSet()
        Call DisplayCurrentPrinter()

        PrintPreview1.InvalidatePreview()

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub SetDefPrinterName()
        On Error GoTo L0
        ' With no printer name saved or found, the current printer is kept.
        If m_strDefPrinterName = "" Then Exit Sub
        Me.PrintDocument1.PrinterSettings.PrinterName = m_strDefPrinterName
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

    Private Sub InitPrinterPapeSet1()

        ' Replaces both printer and page settings, so any margins set earlier are lost;
        ' InitPrinterPapeSet must follow.
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DefaultPageSettings = PrintDialog1.PrinterSettings.DefaultPageSettings

    End Sub

    Private Sub InitPrinterPapeSet()

        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument1.DefaultPageSettings.Margins.Top = m_intPageTop
        PrintDocument1.DefaultPageSettings.Margins.Left = m_ingPageLeft
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 1
        PrintDocument1.DefaultPageSettings.Margins.Right = 1

    End Sub

    Private Sub ReadReportConfigSub()
        On Error GoTo L0

        Dim strTmp As String
        Dim strValue As String

        Dim intPos As Integer

        '--设置默认
        m_strDefPrinterName = GetDefPrinterName()

        strTmp = Trim(ReadReportConfig(m_strReprotFormName))
        ' With no saved entry, the name from GetDefPrinterName is kept and the margins stay at
        ' their current values.
        If Len(strTmp) < 1 Then Exit Sub

        '获取默认打印机设置
        intPos = InStr(1, strTmp, "/*/,")
        If intPos > 0 Then
            strValue = Mid(strTmp, 1, intPos - 1)
        Else
            strValue = ""
        End If
        m_strDefPrinterName = strValue

        '取出字符串，处理下一个内容
        strTmp = Mid(strTmp, intPos + Len("/*/,"))
        ' Fewer than two characters left means no further fields, so the remaining values keep
        ' their defaults.
        If Len(strTmp) < 2 Then Exit Sub

        '打印上边距
        intPos = InStr(1, strTmp, ",")
        If intPos > 0 Then
            strValue = Mid(strTmp, 1, intPos - 1)
        Else
            strValue = "1"
        End If
        ' Val reads the leading number and gives 0 for text that is not numeric; the result is
        ' also shown in the edit box.
        m_intPageTop = Val(strValue)
        TextBoxItem1.Text = Trim(m_intPageTop.ToString)

        '取出字符串，处理下一个内容
        strTmp = Mid(strTmp, intPos + 1)
        If Len(strTmp) < 2 Then Exit Sub

        '打印左边距
        intPos = InStr(1, strTmp, ",")
        If intPos > 0 Then
            strValue = Mid(strTmp, 1, intPos - 1)
        Else
            strValue = "1"
        End If
        m_ingPageLeft = Val(strValue)
        TextBoxItem2.Text = Trim(m_ingPageLeft.ToString)

        '取出字符串，处理下一个内容
        strTmp = Mid(strTmp, intPos + 1)
        If Len(strTmp) < 2 Then Exit Sub



        Exit Sub

L0:
        Err.Clear()
    End Sub

    Private Sub SaveReportConfigSub()
        On Error GoTo L0
        Dim strTmp As String
        Dim dblValue As Double

        '--获取默认打印机
        m_strDefPrinterName = GetDefPrinterName()

        ' Builds the same layout that ReadReportConfigSub parses, so field order and separators
        ' must match it.
        strTmp = ""

        '#打印机名称
        strTmp += m_strDefPrinterName & "/*/,"

        '#打印上边距
        dblValue = Val((TextBoxItem1.Text))
        ' Val returns a Double; assigning it to the Integer field rounds it, e.g. 5.6 becomes 6.
        m_intPageTop = dblValue
        strTmp += Trim(dblValue.ToString) & ","

        '#打印左边距
        dblValue = Val((TextBoxItem2.Text))
        m_ingPageLeft = dblValue
        strTmp += Trim(dblValue.ToString) & ","

        If SaveReportConfig(m_strReprotFormName, strTmp) = False Then Err.Raise(vbObjectError + 1, , "打印配置保存失败！")

        Exit Sub
L0:
        ' Errors are re-raised to the caller, so ButtonX7_Click can show the message.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Function GetDefPrinterName() As String
        On Error GoTo L0
        GetDefPrinterName = ""
        ' The name of the printer PrintDocument1 currently targets.
        Return PrintDocument1.PrinterSettings.PrinterName

L0:
        Err.Clear()

    End Function

    Private Sub GetListViewConfigName()

        On Error GoTo L0

        ' Walks up at most five parent levels and stops at the first name longer than three
        ' characters that starts with "FRM" in any letter case. If none matches, the last name
        ' tried is kept. A missing parent raises an error that is cleared, and the name reached
        ' before it stays.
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
        On Error GoTo L0

        ' Saves first, then reapplies the margins just parsed from the text boxes and redraws the
        ' preview with them.
        Call SaveReportConfigSub()
        Call InitPrinterPapeSet()
        PrintPreview1.InvalidatePreview()
        ShowTostMessage(Me, "已成功保存当前配置样式为默认格式！", 2000, True)

        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        On Error GoTo L0

        '---- 标题 ----
        Dim lineP As Pen
        Dim fontS As Font
        Dim fontD As Font

        Dim intMaxItems As Integer      '最大项目数
        Dim intInd As Integer
        Dim intLineHeight As Single     '行高
        Dim intIndHeight As Single      '最小行高
        Dim intTitleHeight As Single    '标题高度
        Dim intLeft As Single           '左边距离
        Dim intTop As Single            '顶部距离
        Dim intRightEnd As Single       '右边距离

        Dim intLineBorderY As Single
        Dim strText As String

        intLeft = 1
        intTop = 1

        ' The fonts and pen are created per page and disposed on both the normal and the error
        ' path.
        fontD = New System.Drawing.Font("宋体", 13, FontStyle.Bold)
        fontS = New System.Drawing.Font("宋体", 9)
        lineP = New Pen(Color.Black)

        strText = "打印测试文字信息"

        ' Drawing uses fixed pixel positions: text starts at x=15, the title at y=20, and rule
        ' lines end at x=300.
        intTop = 20 '上边距离20个象素
        intLeft = 15 '左边距离15个象素
        intTitleHeight = fontD.GetHeight(e.Graphics)

        intRightEnd = 300 '右边距离300个象素

        intLineBorderY = intTop
        e.Graphics.DrawString(m_strReportTitle, fontD, Brushes.Black, intLeft, intLineBorderY)
        ' The first row starts 1.5 title heights below the title's top.
        intLineBorderY += (intTitleHeight * 1.5)

        '---- 绘制报表内容 ----
        intMaxItems = m_objListView.Items.Count
        If intMaxItems > 0 Then
            ' Row pitch is the body font height plus 8.
            intLineHeight = fontS.GetHeight(e.Graphics) + 8

            intIndHeight = 0
            For intInd = 0 To intMaxItems - 1
                strText = m_objListView.Items(intInd).Text
                ' The item text "--" draws a solid rule and "-*-" a dotted one. Each rule advances
                ' only 0.4 of a row, e.g. 0.4 × (12 + 8) = 8 for a 12-unit font. Any other text is
                ' drawn and advances a full row.
                If strText = "--" Then
                    ' 绘制行报表内容
                    lineP.DashStyle = Drawing2D.DashStyle.Solid
                    ' intIndHeight stays 0, so each rule is drawn at the current y.
                    e.Graphics.DrawLine(lineP, intLeft, intLineBorderY + intIndHeight, intRightEnd, intLineBorderY + intIndHeight)
                    intLineBorderY += intLineHeight * 0.4
                ElseIf strText = "-*-" Then
                    lineP.DashStyle = Drawing2D.DashStyle.Dot
                    e.Graphics.DrawLine(lineP, intLeft, intLineBorderY + intIndHeight, intRightEnd, intLineBorderY + intIndHeight)
                    intLineBorderY += intLineHeight * 0.4
                Else
                    e.Graphics.DrawString(strText, fontS, Brushes.Black, intLeft, intLineBorderY)
                    intLineBorderY += intLineHeight
                End If

            Next intInd
        End If

        ' Every row goes on a single page regardless of its height.
        e.HasMorePages = False


        fontS.Dispose()
        fontS = Nothing
        fontD.Dispose()
        fontD = Nothing
        lineP.Dispose()
        lineP = Nothing

        Exit Sub

L0:
        fontS.Dispose()
        fontS = Nothing
        fontD.Dispose()
        fontD = Nothing
        lineP.Dispose()
        lineP = Nothing
        Err.Clear()

    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        m_blnStartPrint = True
        ' Sends the document straight to the printer using the current settings, then closes the
        ' form.
        PrintDocument1.Print()
        Me.Close()

    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        ' Seeds the dialog with the current printer so the user starts from it.
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' Taking the dialog's default page settings resets the margins, so the stored top and
            ' left are reapplied and bottom and right are set to 1.
            PrintDocument1.DefaultPageSettings = PrintDialog1.PrinterSettings.DefaultPageSettings
            PrintDocument1.DefaultPageSettings.Margins.Left = m_ingPageLeft
            PrintDocument1.DefaultPageSettings.Margins.Top = m_intPageTop
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 1
            PrintDocument1.DefaultPageSettings.Margins.Right = 1
            DisplayCurrentPrinter()
        End If
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        m_blnStartPrint = True
        Call PrintButtonClick(True)
    End Sub

    Private Sub PrintButtonClick(ByVal p_blnPreview As Boolean)
        On Error GoTo L0

        If Not p_blnPreview Then
            PrintDocument1.Print()
            Me.Close()
        Else
            ' Shows a separate maximized preview at 100% zoom that uses the same document and
            ' settings.
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
            PrintPreviewDialog1.Icon = Me.Icon
            PrintPreviewDialog1.ShowDialog()
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

End Class
