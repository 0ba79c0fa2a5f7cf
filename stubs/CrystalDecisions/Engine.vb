' Stand-in for the Crystal Reports runtime's CrystalDecisions.CrystalReports.Engine namespace.
' A report here keeps what the program gives it (layout file name, data source, parameter values,
' print options) and prints or writes that content as plain text; no .rpt layout is read.
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private m_strFileName As String = ""
        Private ReadOnly m_lstTables As New List(Of DataTable)
        Private ReadOnly m_objDataDefinition As New DataDefinition
        Private ReadOnly m_objReportDefinition As New ReportDefinition
        Private ReadOnly m_objPrintOptions As New PrintOptions

        Public Sub New()
        End Sub

        ''' <summary>The layout file the program names; kept, never opened.</summary>
        Public Property FileName() As String
            Get
                Return m_strFileName
            End Get
            Set(ByVal value As String)
                m_strFileName = If(value, "")
            End Set
        End Property

        ''' <summary>A copy is kept, so the caller may clear or reuse its table afterwards.</summary>
        Public Sub SetDataSource(ByVal dataTable As DataTable)
            m_lstTables.Clear()
            If dataTable IsNot Nothing Then m_lstTables.Add(dataTable.Copy())
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            m_lstTables.Clear()
            If dataSet IsNot Nothing Then
                For Each dt As DataTable In dataSet.Tables
                    m_lstTables.Add(dt.Copy())
                Next
            End If
        End Sub

        ''' <summary>Unloads the report: the data it was given is let go.</summary>
        Public Sub Close()
            m_lstTables.Clear()
        End Sub

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return m_objDataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return m_objReportDefinition
            End Get
        End Property

        Public ReadOnly Property PrintOptions() As PrintOptions
            Get
                Return m_objPrintOptions
            End Get
        End Property

        ''' <summary>Prints the report's text on PrintOptions.PrinterName (the default printer when
        ''' that is empty or unknown). Pages startPageN to endPageN; 0 and 0 print all.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim doc As PrintDocument = CreatePrintDocument(startPageN, endPageN)
            doc.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
            doc.PrinterSettings.Collate = collated
            doc.Print()
        End Sub

        '---- used by the viewer and by printing/export in this stand-in ----

        Friend ReadOnly Property Title() As String
            Get
                Dim strName As String = m_strFileName
                Dim i As Integer = Math.Max(strName.LastIndexOf("\"c), strName.LastIndexOf("/"c))
                If i >= 0 Then strName = strName.Substring(i + 1)
                If strName.EndsWith(".rpt", StringComparison.OrdinalIgnoreCase) Then strName = strName.Substring(0, strName.Length - 4)
                If strName.Length = 0 Then strName = Me.GetType().Name
                Return strName
            End Get
        End Property

        Friend ReadOnly Property Tables() As List(Of DataTable)
            Get
                Return m_lstTables
            End Get
        End Property

        Friend Shared Function ValueText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is Date Then Return CDate(value).ToString("yyyy-MM-dd HH:mm")
            If TypeOf value Is Byte() Then Return "[image " & CType(value, Byte()).Length & " bytes]"
            Return value.ToString()
        End Function

        ''' <summary>The report as blocks of rows of cells: the title, the parameters (name and value),
        ''' then each table (its header, then its rows). Text, CSV and print lay them out.</summary>
        Friend Function GetBlocks() As List(Of List(Of String()))
            Dim blocks As New List(Of List(Of String()))
            blocks.Add(New List(Of String()) From {New String() {Title}})
            Dim lstParams As New List(Of String())
            For Each p As ParameterFieldDefinition In m_objDataDefinition.ParameterFields.Items
                lstParams.Add(New String() {p.Name, p.ValueText})
            Next
            blocks.Add(lstParams)
            For Each dt As DataTable In m_lstTables
                Dim lstRows As New List(Of String())
                Dim cells(dt.Columns.Count - 1) As String
                For c As Integer = 0 To dt.Columns.Count - 1
                    cells(c) = dt.Columns(c).ColumnName
                Next
                lstRows.Add(cells)
                For Each row As DataRow In dt.Rows
                    cells = New String(dt.Columns.Count - 1) {}
                    For c As Integer = 0 To dt.Columns.Count - 1
                        cells(c) = ValueText(row(c))
                    Next
                    lstRows.Add(cells)
                Next
                blocks.Add(lstRows)
            Next
            Return blocks
        End Function

        ' Width in monospace cells: East Asian characters take two.
        Private Shared Function TextWidth(ByVal s As String) As Integer
            Dim n As Integer = 0
            For Each c As Char In s
                n += If(AscW(c) >= &H2E80, 2, 1)
            Next
            Return n
        End Function

        ''' <summary>The report as lines of text, each block's cells padded into columns.</summary>
        Friend Function GetTextLines() As List(Of String)
            Dim lines As New List(Of String)
            For Each block As List(Of String()) In GetBlocks()
                If block.Count = 0 Then Continue For
                If lines.Count > 0 Then lines.Add("")
                Dim widths As New List(Of Integer)
                For Each cells As String() In block
                    For c As Integer = 0 To cells.Length - 1
                        If widths.Count <= c Then widths.Add(0)
                        widths(c) = Math.Max(widths(c), TextWidth(cells(c)))
                    Next
                Next
                Dim sb As New StringBuilder
                For Each cells As String() In block
                    sb.Length = 0
                    For c As Integer = 0 To cells.Length - 1
                        sb.Append(cells(c)).Append(" "c, widths(c) + 2 - TextWidth(cells(c)))
                    Next
                    lines.Add(sb.ToString().TrimEnd())
                Next
            Next
            Return lines
        End Function

        ''' <summary>The report as CSV, a blank line between blocks.</summary>
        Friend Function GetCsvText() As String
            Dim sb As New StringBuilder
            Dim blnFirst As Boolean = True
            For Each block As List(Of String()) In GetBlocks()
                If block.Count = 0 Then Continue For
                If Not blnFirst Then sb.AppendLine()
                blnFirst = False
                For Each cells As String() In block
                    Dim fields As New List(Of String)
                    For Each cell As String In cells
                        fields.Add(CsvField(cell))
                    Next
                    sb.AppendLine(String.Join(",", fields))
                Next
            Next
            Return sb.ToString()
        End Function

        Private Shared Function CsvField(ByVal s As String) As String
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                Return """" & s.Replace("""", """""") & """"
            End If
            Return s
        End Function

        ''' <summary>A PrintDocument that draws GetBlocks page by page, each block's cells in measured columns.</summary>
        Friend Function CreatePrintDocument(ByVal startPageN As Integer, ByVal endPageN As Integer) As PrintDocument
            Dim doc As New PrintDocument
            doc.DocumentName = Title
            ' An unknown printer name leaves the default printer in place.
            Dim strPrinter As String = m_objPrintOptions.PrinterName
            For Each strInstalled As String In PrinterSettings.InstalledPrinters
                If String.Equals(strInstalled, strPrinter, StringComparison.OrdinalIgnoreCase) Then
                    doc.PrinterSettings.PrinterName = strInstalled
                    Exit For
                End If
            Next
            Dim blocks As List(Of List(Of String())) = Nothing
            Dim lines As New List(Of KeyValuePair(Of Integer, String()))   ' block index (-1 a gap), cells
            Dim colX As New List(Of Single())
            Dim intLine As Integer
            Dim intPage As Integer
            Dim fnt As Font = Nothing
            Dim fntTitle As Font = Nothing
            AddHandler doc.BeginPrint, Sub(sender As Object, e As PrintEventArgs)
                                           blocks = GetBlocks()
                                           lines.Clear()
                                           colX.Clear()
                                           For b As Integer = 0 To blocks.Count - 1
                                               If blocks(b).Count = 0 Then Continue For
                                               If lines.Count > 0 Then lines.Add(New KeyValuePair(Of Integer, String())(-1, New String() {}))
                                               For Each cells As String() In blocks(b)
                                                   lines.Add(New KeyValuePair(Of Integer, String())(b, cells))
                                               Next
                                           Next
                                           intLine = 0
                                           intPage = 1
                                           fnt = New Font(SystemFonts.DefaultFont.FontFamily, 9.0F)
                                           fntTitle = New Font(SystemFonts.DefaultFont.FontFamily, 12.0F, FontStyle.Bold)
                                       End Sub
            AddHandler doc.EndPrint, Sub(sender As Object, e As PrintEventArgs)
                                         If fnt IsNot Nothing Then fnt.Dispose()
                                         If fntTitle IsNot Nothing Then fntTitle.Dispose()
                                     End Sub
            AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                          Dim g As Graphics = e.Graphics
                                          If colX.Count = 0 Then
                                              ' Each block's column offsets, from its widest cell in each column.
                                              For Each block As List(Of String()) In blocks
                                                  Dim widths As New List(Of Single)
                                                  For Each cells As String() In block
                                                      For c As Integer = 0 To cells.Length - 1
                                                          If widths.Count <= c Then widths.Add(0)
                                                          widths(c) = Math.Max(widths(c), g.MeasureString(cells(c), fnt).Width)
                                                      Next
                                                  Next
                                                  Dim xs(widths.Count - 1) As Single
                                                  Dim x As Single = e.MarginBounds.Left
                                                  For c As Integer = 0 To widths.Count - 1
                                                      xs(c) = x
                                                      x += widths(c) + 12
                                                  Next
                                                  colX.Add(xs)
                                              Next
                                          End If
                                          Dim sngLineHeight As Single = fnt.GetHeight(g) + 2
                                          Dim intPerPage As Integer = Math.Max(1, CInt(Math.Floor(e.MarginBounds.Height / sngLineHeight)) - 1)
                                          ' Pages before startPageN are passed over undrawn.
                                          Do While startPageN > 1 AndAlso intPage < startPageN AndAlso intLine < lines.Count
                                              intLine += intPerPage
                                              intPage += 1
                                          Loop
                                          Dim y As Single = e.MarginBounds.Top
                                          Dim n As Integer = 0
                                          Do While n < intPerPage AndAlso intLine < lines.Count
                                              Dim intBlock As Integer = lines(intLine).Key
                                              Dim cells As String() = lines(intLine).Value
                                              If intBlock = 0 Then
                                                  g.DrawString(cells(0), fntTitle, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += fntTitle.GetHeight(g) + 2
                                              Else
                                                  For c As Integer = 0 To cells.Length - 1
                                                      g.DrawString(cells(c), fnt, Brushes.Black, colX(intBlock)(c), y)
                                                  Next
                                                  y += sngLineHeight
                                              End If
                                              intLine += 1
                                              n += 1
                                          Loop
                                          intPage += 1
                                          e.HasMorePages = intLine < lines.Count AndAlso (endPageN <= 0 OrElse intPage <= endPageN)
                                      End Sub
            Return doc
        End Function
    End Class

    ''' <summary>Base of the program's generated report classes (RPT...).</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Private m_strResourceName As String = ""
        Private m_blnNewGenerator As Boolean
        Private m_strFullResourceName As String = ""

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Only stored in this stub, unlike the Crystal runtime, where a generated report class's
        ''' resource name is how its embedded layout is found and loaded.
        ''' </summary>
        Public Overridable Property ResourceName() As String
            Get
                Return m_strResourceName
            End Get
            Set(ByVal value As String)
                m_strResourceName = value
            End Set
        End Property

        Public Overridable Property NewGenerator() As Boolean
            Get
                Return m_blnNewGenerator
            End Get
            Set(ByVal value As Boolean)
                m_blnNewGenerator = value
            End Set
        End Property

        Public Overridable Property FullResourceName() As String
            Get
                Return m_strFullResourceName
            End Get
            Set(ByVal value As String)
                m_strFullResourceName = value
            End Set
        End Property
    End Class

    Public Class PrintOptions
        Private m_strPrinterName As String = ""
        Private m_enmPaperSize As Global.CrystalDecisions.Shared.PaperSize = Global.CrystalDecisions.Shared.PaperSize.DefaultPaperSize

        Public Property PrinterName() As String
            Get
                Return m_strPrinterName
            End Get
            Set(ByVal value As String)
                m_strPrinterName = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' Only kept in this stub: CreatePrintDocument never reads it, so output goes on the
        ''' printer's default paper, unlike the Crystal runtime, which prints on the paper size set
        ''' here.
        ''' </summary>
        Public Property PaperSize() As Global.CrystalDecisions.Shared.PaperSize
            Get
                Return m_enmPaperSize
            End Get
            Set(ByVal value As Global.CrystalDecisions.Shared.PaperSize)
                m_enmPaperSize = value
            End Set
        End Property
    End Class

    Public Class DataDefinition
        Private ReadOnly m_objParameterFields As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions
            Get
                Return m_objParameterFields
            End Get
        End Property
    End Class

    ''' <summary>The report's parameters. Without a layout, a parameter exists once the program names it
    ''' (or, by position, once a generated class asks for that index).</summary>
    Public Class ParameterFieldDefinitions
        Private ReadOnly m_lstFields As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Do While m_lstFields.Count <= index
                    m_lstFields.Add(New ParameterFieldDefinition("Parameter" & (m_lstFields.Count + 1).ToString()))
                Loop
                Return m_lstFields(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                For Each p As ParameterFieldDefinition In m_lstFields
                    If String.Equals(p.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                Dim pNew As New ParameterFieldDefinition(fieldName)
                m_lstFields.Add(pNew)
                Return pNew
            End Get
        End Property

        Friend ReadOnly Property Items() As List(Of ParameterFieldDefinition)
            Get
                Return m_lstFields
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Private ReadOnly m_strName As String
        Private m_objCurrentValues As New ParameterValues

        Friend Sub New(ByVal name As String)
            m_strName = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_strName
            End Get
        End Property

        Public ReadOnly Property CurrentValues() As ParameterValues
            Get
                Return m_objCurrentValues
            End Get
        End Property

        ''' <summary>The values are copied as they are now; the program goes on to reuse its value object.</summary>
        Public Sub ApplyCurrentValues(ByVal currentValues As ParameterValues)
            Dim copy As New ParameterValues
            If currentValues IsNot Nothing Then
                For Each v As ParameterDiscreteValue In currentValues.Items
                    Dim v2 As New ParameterDiscreteValue
                    v2.Value = If(v Is Nothing, Nothing, v.Value)
                    copy.Add(v2)
                Next
            End If
            m_objCurrentValues = copy
        End Sub

        ''' <summary>A single-value parameter shows the last value it was given.</summary>
        Friend ReadOnly Property ValueText() As String
            Get
                Dim lst As List(Of ParameterDiscreteValue) = m_objCurrentValues.Items
                If lst.Count = 0 Then Return ""
                Return ReportDocument.ValueText(lst(lst.Count - 1).Value)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private ReadOnly m_objSections As New Sections

        Public ReadOnly Property Sections() As Sections
            Get
                Return m_objSections
            End Get
        End Property
    End Class

    ''' <summary>The report's sections, made as the generated classes ask for them by position.</summary>
    Public Class Sections
        Private ReadOnly m_lstSections As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Do While m_lstSections.Count <= index
                    m_lstSections.Add(New Section())
                Loop
                Return m_lstSections(index)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A section in this stub has no members, unlike the Crystal runtime's Section, which carries
    ''' its name, format settings and report objects.
    ''' </summary>
    Public Class Section
        Friend Sub New()
        End Sub
    End Class

End Namespace
