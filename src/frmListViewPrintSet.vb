Imports System.Drawing.Printing

''' <summary>
''' Print setup for a list window: the caller hands over its ListView (and up to two sub lists
''' printed after it), the title and subtitle; the user picks the printer, the paper orientation
''' and whether the columns are scaled to the page width, then prints or previews. Where no
''' printer is installed (Mono without CUPS), printing goes through the print preview. "Save"
''' keeps the choices in the report config (mdlIniFile) under the list's form name and list name,
''' the key ReadReportConfigSub reads: the first flag there makes the list's header clickable, and
''' m_blnSaveConfitFlag tells the caller to read it again.
''' </summary>
Public Class frmListViewPrintSet
    Public m_objListView As ListView
    Public m_objSubList1 As ListView
    Public m_objSubList2 As ListView
    Public m_strReportTitle As String = ""
    Public m_strReportSubTitle As String = ""
    ' Scale the columns of the list (1, 2: of the sub lists) to the page width.
    Public m_blnAutoPaygeWidth As Boolean = True
    Public m_blnAutoPaygeWidth1 As Boolean = True
    Public m_blnAutoPaygeWidth2 As Boolean = True
    ' True: portrait (纵向); False: landscape.
    Public m_blnPageVerTypeFlg As Boolean = False
    ' Set when the user saved the settings; the caller then reads the list's config again.
    Public m_blnSaveConfitFlag As Boolean = False

    Private WithEvents m_objDocument As New PrintDocument
    Private m_objLists As New List(Of ListView)
    Private m_objFits As New List(Of Boolean)
    Private m_intList As Integer
    Private m_intRow As Integer
    Private m_intPage As Integer

    Private Sub frmListViewPrintSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmListViewPrintSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_
        Dim strPrinter As String
        Dim strValue() As String

        m_blnSaveConfitFlag = False
        strPrinter = m_objDocument.PrinterSettings.PrinterName
        ComboBoxEx2.SelectedIndex = IIf(m_blnPageVerTypeFlg, 0, 1)
        CheckBoxX1.Checked = m_blnAutoPaygeWidth
        CheckBoxX2.Checked = False

        ' Saved choices: "header clickable,orientation index,fit width,printer name".
        strValue = Split(ReadReportConfig(GetConfigName()), ",", 4)
        If UBound(strValue) >= 3 Then
            CheckBoxX2.Checked = (strValue(0) = "1")
            ComboBoxEx2.SelectedIndex = IIf(strValue(1) = "0", 0, 1)
            CheckBoxX1.Checked = (strValue(2) = "1")
            If Len(Trim(strValue(3))) > 0 Then strPrinter = Trim(strValue(3))
        End If

        For Each strName As String In PrinterSettings.InstalledPrinters
            ComboBoxEx1.Items.Add(strName)
            If strName = strPrinter Then ComboBoxEx1.SelectedIndex = ComboBoxEx1.Items.Count - 1
        Next
        If ComboBoxEx1.SelectedIndex < 0 And ComboBoxEx1.Items.Count > 0 Then ComboBoxEx1.SelectedIndex = 0
        ButtonX3.Enabled = (GetConfigName().Length > 0)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ' The report config key of the list: the name of the first parent called "frm..." (up to five
    ' levels, as mdlIniFile looks it up) followed by the list's name.
    Private Function GetConfigName() As String
        Dim objCtl As Control = m_objListView
        Dim i As Integer
        GetConfigName = ""
        For i = 1 To 5
            If objCtl Is Nothing Then Exit Function
            objCtl = objCtl.Parent
            If objCtl Is Nothing Then Exit Function
            If Trim(objCtl.Name).Length > 3 AndAlso UCase(Mid(Trim(objCtl.Name), 1, 3)) = "FRM" Then
                Return Trim(objCtl.Name) & m_objListView.Name
            End If
        Next
    End Function

    ' Lists to print, with their fit flags, and the chosen printer and orientation.
    Private Function SetDocument() As Boolean
        m_objLists.Clear()
        m_objFits.Clear()
        If m_objListView IsNot Nothing Then m_objLists.Add(m_objListView) : m_objFits.Add(CheckBoxX1.Checked)
        If m_objSubList1 IsNot Nothing Then m_objLists.Add(m_objSubList1) : m_objFits.Add(m_blnAutoPaygeWidth1)
        If m_objSubList2 IsNot Nothing Then m_objLists.Add(m_objSubList2) : m_objFits.Add(m_blnAutoPaygeWidth2)
        If m_objLists.Count = 0 Then Return False
        If ComboBoxEx1.SelectedIndex >= 0 Then m_objDocument.PrinterSettings.PrinterName = ComboBoxEx1.Text
        m_objDocument.DefaultPageSettings.Landscape = (ComboBoxEx2.SelectedIndex = 1)
        m_objDocument.DocumentName = m_strReportTitle
        Return True
    End Function

    Private Sub ShowPreview()
        Dim objPreview As New PrintPreviewDialog
        objPreview.Document = m_objDocument
        objPreview.WindowState = FormWindowState.Maximized
        objPreview.ShowDialog()
        objPreview.Dispose()
    End Sub

    '打印 (to the chosen printer; where no printer is installed, through the preview)
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        If SetDocument() = False Then Exit Sub
        If PrinterSettings.InstalledPrinters.Count > 0 Then
            m_objDocument.Print()
        Else
            ShowPreview()
        End If
        Me.Close()
        Exit Sub
err_:
        MsgBox("打印失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '预览
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_
        If SetDocument() = False Then Exit Sub
        ShowPreview()
        Exit Sub
err_:
        MsgBox("预览失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '保存设置
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Dim strValue As String
        strValue = IIf(CheckBoxX2.Checked, "1", "0") & "," & CStr(ComboBoxEx2.SelectedIndex) & "," & _
                   IIf(CheckBoxX1.Checked, "1", "0") & "," & ComboBoxEx1.Text
        If SaveReportConfig(GetConfigName(), strValue) = True Then
            m_blnSaveConfitFlag = True
            MsgBox("打印设置已保存!", MsgBoxStyle.Information)
        End If
    End Sub

    '关闭
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Me.Close()
    End Sub

    Private Sub m_objDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles m_objDocument.BeginPrint
        m_intList = 0
        m_intRow = 0
        m_intPage = 0
    End Sub

    ' One page: the titles on the first page, then each list's header and rows, the header again
    ' at the top of a page that goes on with a list, and the page number at the foot.
    Private Sub m_objDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles m_objDocument.PrintPage
        Dim g As Graphics = e.Graphics
        Dim rcPage As Rectangle = e.MarginBounds
        Dim strFamily As String = m_objLists(0).Font.FontFamily.Name
        Dim sngY As Single = rcPage.Top
        Dim sngBottom As Single
        Dim objCols As List(Of ColumnHeader)
        Dim sngWidth() As Single
        Dim sngScale, sngTotal, sngRowH, sngX As Single
        Dim i As Integer
        Dim objItem As ListViewItem
        Dim strText As String

        m_intPage = m_intPage + 1
        ' Work in 1/100 inch through points: the same on .NET, and Mono's printer graphics (one
        ' object for all pages) place text right only so. Heights are taken at 100 dpi.
        g.PageUnit = GraphicsUnit.Point
        g.ResetTransform()
        g.ScaleTransform(0.72!, 0.72!)
        Using fntTitle As New Font(strFamily, 16, FontStyle.Bold), fntText As New Font(strFamily, 9)
            sngBottom = rcPage.Bottom - fntText.GetHeight(100) - 4
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                g.DrawString("第 " & m_intPage & " 页", fntText, Brushes.Black, New RectangleF(rcPage.Left, sngBottom + 4, rcPage.Width, fntText.GetHeight(100) + 2), sf)
                If m_intPage = 1 Then
                    g.DrawString(m_strReportTitle, fntTitle, Brushes.Black, New RectangleF(rcPage.Left, sngY, rcPage.Width, fntTitle.GetHeight(100) + 2), sf)
                    sngY = sngY + fntTitle.GetHeight(100) + 6
                    If Len(m_strReportSubTitle) > 0 Then
                        Dim szSub As SizeF
                        Using bmp As New Bitmap(1, 1)
                            bmp.SetResolution(100, 100)
                            Using gMeasure As Graphics = Graphics.FromImage(bmp)
                                szSub = gMeasure.MeasureString(m_strReportSubTitle, fntText, rcPage.Width)
                            End Using
                        End Using
                        g.DrawString(m_strReportSubTitle, fntText, Brushes.Black, New RectangleF(rcPage.Left, sngY, rcPage.Width, szSub.Height + 2))
                        sngY = sngY + szSub.Height + 6
                    End If
                End If
            End Using

            Do While m_intList < m_objLists.Count
                ' Visible columns in display order, widths from screen pixels to 1/100 inch.
                objCols = New List(Of ColumnHeader)
                For Each objCol As ColumnHeader In m_objLists(m_intList).Columns
                    If objCol.Width > 0 Then objCols.Add(objCol)
                Next
                objCols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
                ReDim sngWidth(objCols.Count)
                sngTotal = 0
                For i = 0 To objCols.Count - 1
                    sngWidth(i) = objCols(i).Width * 100.0! / 96.0!
                    sngTotal = sngTotal + sngWidth(i)
                Next
                sngScale = 1
                If m_objFits(m_intList) And sngTotal > 0 Then sngScale = rcPage.Width / sngTotal
                Using fntCell As New Font(strFamily, Math.Max(5.0!, 9.0! * Math.Min(1.0!, sngScale))), _
                      fntHead As New Font(strFamily, Math.Max(5.0!, 9.0! * Math.Min(1.0!, sngScale)), FontStyle.Bold)
                    sngRowH = fntCell.GetHeight(100) + 6
                    If m_intRow = 0 And m_intList > 0 Then sngY = sngY + sngRowH / 2
                    If sngY + sngRowH * 2 > sngBottom And sngY > rcPage.Top Then
                        e.HasMorePages = True
                        Exit Sub
                    End If
                    sngX = rcPage.Left
                    For i = 0 To objCols.Count - 1
                        If sngX >= rcPage.Right Then Exit For
                        DrawCell(g, objCols(i).Text, fntHead, sngX, sngY, Math.Min(sngWidth(i) * sngScale, rcPage.Right - sngX), sngRowH, HorizontalAlignment.Center, True)
                        sngX = sngX + sngWidth(i) * sngScale
                    Next
                    sngY = sngY + sngRowH
                    Do While m_intRow < m_objLists(m_intList).Items.Count
                        If sngY + sngRowH > sngBottom Then
                            e.HasMorePages = True
                            Exit Sub
                        End If
                        objItem = m_objLists(m_intList).Items(m_intRow)
                        sngX = rcPage.Left
                        For i = 0 To objCols.Count - 1
                            If sngX >= rcPage.Right Then Exit For
                            strText = ""
                            If objCols(i).Index < objItem.SubItems.Count Then strText = objItem.SubItems(objCols(i).Index).Text
                            DrawCell(g, strText, fntCell, sngX, sngY, Math.Min(sngWidth(i) * sngScale, rcPage.Right - sngX), sngRowH, objCols(i).TextAlign, False)
                            sngX = sngX + sngWidth(i) * sngScale
                        Next
                        sngY = sngY + sngRowH
                        m_intRow = m_intRow + 1
                    Loop
                End Using
                m_intList = m_intList + 1
                m_intRow = 0
            Loop
        End Using
        e.HasMorePages = False
    End Sub

    Private Sub DrawCell(ByVal g As Graphics, ByVal strText As String, ByVal fnt As Font, ByVal x As Single, ByVal y As Single, _
                         ByVal w As Single, ByVal h As Single, ByVal intAlign As HorizontalAlignment, ByVal blnHeader As Boolean)
        If blnHeader Then g.FillRectangle(Brushes.Gainsboro, x, y, w, h)
        g.DrawRectangle(Pens.Black, x, y, w, h)
        Using sf As New StringFormat(StringFormatFlags.NoWrap)
            sf.LineAlignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            If intAlign = HorizontalAlignment.Center Then
                sf.Alignment = StringAlignment.Center
            ElseIf intAlign = HorizontalAlignment.Right Then
                sf.Alignment = StringAlignment.Far
            End If
            g.DrawString(strText, fnt, Brushes.Black, New RectangleF(x + 2, y, Math.Max(0, w - 4), h), sf)
        End Using
    End Sub
End Class
