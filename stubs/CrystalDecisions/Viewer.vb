' Stand-in for the Crystal Reports runtime's CrystalDecisions.Windows.Forms.CrystalReportViewer:
' shows the report's title, its parameters and the rows of its data source in plain grids, and
' prints or exports that content. The toolbar and layout settings only keep their value.
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly m_lblTitle As New Label
        Private ReadOnly m_grdParams As New DataGridView
        Private ReadOnly m_grdRows As New DataGridView
        Private ReadOnly m_sngBaseFontSize As Single
        Private m_objReportSource As Object

        Public Sub New()
            m_sngBaseFontSize = Me.Font.Size
            m_lblTitle.Dock = DockStyle.Top
            m_lblTitle.Height = 28
            m_lblTitle.TextAlign = ContentAlignment.MiddleCenter
            SetupGrid(m_grdParams)
            m_grdParams.Dock = DockStyle.Top
            m_grdParams.Height = 150
            m_grdParams.ColumnHeadersVisible = False
            m_grdParams.Columns.Add("Name", "")
            m_grdParams.Columns.Add("Value", "")
            m_grdParams.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            m_grdParams.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            SetupGrid(m_grdRows)
            m_grdRows.Dock = DockStyle.Fill
            m_grdRows.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            AddHandler m_grdRows.DataError, Sub(sender As Object, e As DataGridViewDataErrorEventArgs) e.ThrowException = False
            AddHandler m_grdRows.DataBindingComplete, Sub(sender As Object, e As DataGridViewBindingCompleteEventArgs)
                                                          For Each col As DataGridViewColumn In m_grdRows.Columns
                                                              If col.ValueType Is GetType(Date) Then col.DefaultCellStyle.Format = "yyyy-MM-dd HH:mm"
                                                          Next
                                                          m_grdRows.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                                                      End Sub
            Me.BackColor = SystemColors.Window
            Me.Controls.Add(m_grdRows)
            Me.Controls.Add(m_grdParams)
            Me.Controls.Add(m_lblTitle)
            ShowReport()
        End Sub

        Private Shared Sub SetupGrid(ByVal grd As DataGridView)
            grd.ReadOnly = True
            grd.AllowUserToAddRows = False
            grd.AllowUserToDeleteRows = False
            grd.RowHeadersVisible = False
            grd.BackgroundColor = SystemColors.Window
            grd.BorderStyle = BorderStyle.None
            grd.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' A report has nothing to select: selected cells look like the others.
            grd.DefaultCellStyle.SelectionBackColor = SystemColors.Window
            grd.DefaultCellStyle.SelectionForeColor = SystemColors.WindowText
        End Sub

        ''' <summary>The report shown (a ReportDocument); typed Object as the program uses it late-bound.</summary>
        Public Property ReportSource() As Object
            Get
                Return m_objReportSource
            End Get
            Set(ByVal value As Object)
                m_objReportSource = value
                ShowReport()
            End Set
        End Property

        Private Sub ShowReport()
            ' A source that is not a ReportDocument leaves the viewer blank here, including a
            ' report file path, which the real viewer also accepts and loads.
            Dim rpt As ReportDocument = TryCast(m_objReportSource, ReportDocument)
            m_grdParams.Rows.Clear()
            m_grdRows.DataSource = Nothing
            If rpt Is Nothing Then
                m_lblTitle.Text = ""
                m_grdParams.Visible = False
                m_grdRows.Visible = False
                Exit Sub
            End If
            m_lblTitle.Text = rpt.Title
            ' Parameters are listed as name and value rows, and only the first table's rows are
            ' shown below them, whereas the real viewer renders the report's designed pages with
            ' their sections, groups and formatting.
            For Each p As ParameterFieldDefinition In rpt.DataDefinition.ParameterFields.Items
                m_grdParams.Rows.Add(p.Name, p.ValueText)
            Next
            m_grdParams.Visible = m_grdParams.Rows.Count > 0
            If rpt.Tables.Count > 0 Then
                m_grdRows.DataSource = rpt.Tables(0)
                m_grdRows.Visible = True
                m_grdParams.Dock = DockStyle.Top
                m_grdParams.Height = Math.Min(Math.Max(Me.Height \ 2, 100), (m_grdParams.Rows.Count + 1) * m_grdParams.RowTemplate.Height)
            Else
                m_grdRows.Visible = False
                m_grdParams.Dock = DockStyle.Fill
            End If
        End Sub

        ''' <summary>Scales the text; 1 and 2 (page width, whole page) show it at 100%.</summary>
        Public Sub Zoom(ByVal ZoomLevel As Integer)
            If ZoomLevel <= 2 Then ZoomLevel = 100
            Dim fnt As New Font(Me.Font.FontFamily, Math.Max(1.0F, m_sngBaseFontSize * ZoomLevel / 100.0F))
            m_lblTitle.Font = New Font(fnt.FontFamily, fnt.Size * 1.3F, FontStyle.Bold)
            m_grdParams.Font = fnt
            m_grdRows.Font = fnt
            m_grdParams.RowTemplate.Height = fnt.Height + 6
            ShowReport()
        End Sub

        ''' <summary>Asks for a printer, then prints the report's text there.</summary>
        Public Sub PrintReport()
            Dim rpt As ReportDocument = TryCast(m_objReportSource, ReportDocument)
            If rpt Is Nothing Then Exit Sub
            Try
                Dim doc As PrintDocument = rpt.CreatePrintDocument(0, 0)
                Using dlg As New PrintDialog
                    dlg.Document = doc
                    dlg.UseEXDialog = True
                    If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, rpt.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>Writes the report to a CSV or text file that the user picks.</summary>
        Public Sub ExportReport()
            Dim rpt As ReportDocument = TryCast(m_objReportSource, ReportDocument)
            If rpt Is Nothing Then Exit Sub
            Try
                Using dlg As New SaveFileDialog
                    ' Only CSV and plain text are offered here, while the real viewer's export
                    ' dialog offers the report formats such as PDF, Word and Excel.
                    dlg.Filter = "CSV (*.csv)|*.csv|Text (*.txt)|*.txt"
                    dlg.FileName = rpt.Title
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                    If dlg.FilterIndex = 2 Then
                        File.WriteAllLines(dlg.FileName, rpt.GetTextLines(), New UTF8Encoding(True))
                    Else
                        File.WriteAllText(dlg.FileName, rpt.GetCsvText(), New UTF8Encoding(True))
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, rpt.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        '---- settings the forms' designers give; kept only ----
        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean = True
        Public Property DisplayGroupTree As Boolean = True
        Public Property DisplayStatusBar As Boolean = True
        ''' <summary>
        ''' No toolbar is ever drawn, so printing, exporting and zooming happen only through calls
        ''' to PrintReport, ExportReport and Zoom, unlike the real viewer's toolbar buttons.
        ''' </summary>
        Public Property DisplayToolbar As Boolean = True
        Public Property EnableDrillDown As Boolean = True
        Public Property EnableToolTips As Boolean = True
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowExportButton As Boolean = True
        Public Property ShowGotoPageButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowPageNavigateButtons As Boolean = True
        Public Property ShowPrintButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ShowTextSearchButton As Boolean = True
        Public Property ShowZoomButton As Boolean = True
    End Class

End Namespace
