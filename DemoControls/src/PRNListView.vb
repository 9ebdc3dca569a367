Imports System.Drawing.Printing

Public Class PRNListView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Variables and Definitions"
#Region "Custom Property Variables and Types"
    Private _borderColor As Color = Color.LightCyan
    Public Property PrintBorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal Value As Color)
            _borderColor = Value
        End Set
    End Property
    Dim _ColumnPadding As Integer = 5
    Public Property PrintColumnPadding() As Integer
        'Can be used to change column spacing in the printed output independently of the displayed output
        Get
            Return _ColumnPadding
        End Get
        Set(ByVal Value As Integer)
            ' Only 1 to 24 is accepted; other values are ignored without error.
            If Value > 0 And Value < 25 Then 'to set reasonable column spacing limits
                _ColumnPadding = Value
            End If
        End Set
    End Property

    Dim _maxCellLines As Integer = 2
    Public Property PrintMaxCellLines() As Integer
        'number of lines a cell can occupy before the text in the cell is trimmed and replaced by an ellipse (...)
        ' (the same property MaxCellLines in the PrintableListView)
        Get
            Return _maxCellLines
        End Get
        Set(ByVal Value As Integer)
            ' Only 1 to 4 is accepted; other values are ignored without error.
            If Value > 0 And Value < 5 Then 'to set reasonable limits
                _maxCellLines = Value
            End If
        End Set
    End Property

    Friend WithEvents PD As PrintDocument
    Friend PPView As New PrintPreviewDialog
    Friend PSetup As New PageSetupDialog
    Friend VSpacing As Integer = 2
#Region "Report Heading Variables"
    Dim _PrintReportDate As Boolean = False
    Dim _PrintPageNumbers As Boolean = False
    Dim _PrintReportTitle As Boolean = False
    Dim _ReportTitle As String = ""
    Dim _TitleSmallFont As New Font("Arial", 8, FontStyle.Regular)
    Dim _TitleLargeFont As New Font("Arial", 14, FontStyle.Regular)
    Dim _TitlesBrush As SolidBrush = New SolidBrush(Color.DarkBlue)
#Region "Properties Procedures"
    Public Property PrintReportTitle() As String
        '   Prints this title (text) on the first page of current report
        Get
            Return _ReportTitle
        End Get
        Set(ByVal Value As String)
            _ReportTitle = Value
        End Set
    End Property
    Public Property PrintReportDate() As Boolean
        'If this property is true then a line containing the text 'PRINTED ON Date' will be printed. 
        '   The printed report is 'dated' with the date on which it's printed.
        Get
            Return _PrintReportDate
        End Get
        Set(ByVal Value As Boolean)
            _PrintReportDate = Value
        End Set
    End Property
    Public Property PrintPageNumbers() As Boolean
        'If this propertty is true then a line containing the text 'PAGE No ' (Page Number: integer) 
        '  will be printed at the top of each page 
        Get
            Return _PrintPageNumbers
        End Get
        Set(ByVal Value As Boolean)
            _PrintPageNumbers = Value
        End Set
    End Property
    Public Property PrintTitleSmallFont() As Font
        'Defines the Font used to print the Report Heading (if present) and the lines 'PRINTED ON Date' and 'Page Number'
        Get
            Return _TitleSmallFont
        End Get
        Set(ByVal Value As Font)
            _TitleSmallFont = Value
        End Set
    End Property
    Public Property PrintTitlelargeFont() As Font
        'Defines the Font used to print the Report heading if present. If present, the report heading is printed at the center of the page. 
        Get
            Return _TitleLargeFont
        End Get
        Set(ByVal Value As Font)
            _TitleLargeFont = Value
        End Set
    End Property
    Public Property PrintTitlesColor() As Color
        'Defines the color used when printing the report heading. This color is also used for the two lines 'PRINTED ON Date' and 'Page Number'
        Get
            Return _TitlesBrush.Color
        End Get
        Set(ByVal Value As Color)
            _TitlesBrush = New SolidBrush(Value)
        End Set
    End Property
#End Region
#End Region
#End Region
#End Region
#Region "Print Procedures"

    Private cellWidth, cellHeight As Integer
    Private PageWidth As Integer
    Private PageHeight As Integer
    Private X As Integer
    Private Y As Integer
    Private Ytop As Integer
    Private PWidth, PHeight, PageNo As Integer

    ''' <summary>
    ''' The page setup dialog edits PD.DefaultPageSettings directly, and its result is not checked,
    ''' so the preview opens even after Cancel.
    ''' </summary>
    Public Sub Print()
        PD = New PrintDocument
        PSetup.PageSettings = PD.DefaultPageSettings
        PSetup.ShowDialog()
        ' PaperSize is given in portrait orientation, so width and height are swapped for
        ' landscape.
        PWidth = PD.DefaultPageSettings.PaperSize.Width
        PHeight = PD.DefaultPageSettings.PaperSize.Height
        X = PD.DefaultPageSettings.Margins.Left
        Y = PD.DefaultPageSettings.Margins.Top
        If PD.DefaultPageSettings.Landscape Then
            Dim TempWidth As Integer = PWidth
            PWidth = PHeight
            PHeight = TempWidth
        End If
        PageWidth = PWidth - (PD.DefaultPageSettings.Margins.Left + PD.DefaultPageSettings.Margins.Right)
        PageHeight = PHeight - (PD.DefaultPageSettings.Margins.Top + PD.DefaultPageSettings.Margins.Bottom)

        PPView.Document = PD

        X = PD.DefaultPageSettings.Margins.Left
        Y = PD.DefaultPageSettings.Margins.Top
        PageNo = 0
        ' The preview raises PrintPage for every page; printing is done from the preview dialog.
        Me.PPView.ShowDialog()
    End Sub
#Region "Print Document Events Procedures"

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        ' Counts pages for the header; reset after the last page, so printing from the preview
        ' numbers its pages from 1 again.
        PageNo += 1
        ' X and Y are moved while drawing, so every page restarts at the top-left margin.
        PageWidth = PWidth - (PD.DefaultPageSettings.Margins.Left + PD.DefaultPageSettings.Margins.Right)
        PageHeight = PHeight - (PD.DefaultPageSettings.Margins.Top + PD.DefaultPageSettings.Margins.Bottom)
        X = PD.DefaultPageSettings.Margins.Left
        Y = PD.DefaultPageSettings.Margins.Top
        Dim cellText As String
        ' Static, so the value persists across PrintPage calls. The next page resumes at the first
        ' unprinted item, and the value is reset to 0 after the last page.
        Static StartItem As Integer
        Dim ColumnWidths(Columns.Count - 1) As Integer
        Dim TotalConstantWidth As Integer = 0
        For i As Integer = 0 To Columns.Count - 1
            ColumnWidths(i) = Columns(i).Width
            TotalConstantWidth += ColumnWidths(i)
        Next
        ' Must run before the header row. It draws the date, page number and title on every page,
        ' moves Y below them, and sets Ytop, where the vertical grid lines start.
        PrintPageHeader(e.Graphics)
        Dim F As Font = Font
        Dim SB As New SolidBrush(Color.Black)
        Dim TextBrush As Brush = Brushes.Black
        Dim LinePen As New Pen(_borderColor, 1)
        Dim SF As New StringFormat
        SF.Trimming = StringTrimming.None
        For i As Integer = 0 To Columns.Count - 1
            cellText = Columns(i).Text
            ' Scales each column's on-screen width to fill the printable width, after reserving
            ' one padding per column. For example, columns 100 and 300 wide, PageWidth 650 and
            ' padding 5 leave 640: the cells get 160 and 480, which are drawn 165 and 485 wide.
            cellWidth = Convert.ToInt32((ColumnWidths(i) * (PageWidth - Columns.Count * _ColumnPadding)) / TotalConstantWidth)
            Dim cellSize As SizeF = e.Graphics.MeasureString(cellText, F)
            ' The header height is capped at _maxCellLines lines of the control font.
            cellSize.Height = Math.Min(cellSize.Height, F.GetHeight(e.Graphics) * _maxCellLines)
            cellHeight = Convert.ToInt32(cellSize.Height)

            ' The border includes the padding; the text rectangle below is inset by the padding on
            ' the left.
            Dim rect1 As New Rectangle(X, Y, cellWidth + _ColumnPadding, cellHeight)
            Dim rectF1 As New RectangleF(X + _ColumnPadding, Y, cellWidth - _ColumnPadding, cellHeight)
            e.Graphics.DrawRectangle(LinePen, rect1)
            Dim Alignment As HorizontalAlignment = Columns(i).TextAlign
            Select Case Alignment
                Case HorizontalAlignment.Center
                    SF.Alignment = StringAlignment.Center
                Case HorizontalAlignment.Left
                    SF.Alignment = StringAlignment.Near
                Case HorizontalAlignment.Right
                    SF.Alignment = StringAlignment.Far
            End Select
            e.Graphics.DrawString(cellText, F, SB, rectF1, SF)
            X += cellWidth + _ColumnPadding
        Next
        Y += cellHeight + VSpacing
        ' Header text is not trimmed. Row text that exceeds the capped height ends in an ellipsis.
        SF.Trimming = StringTrimming.EllipsisCharacter
        For j1 As Integer = StartItem To Items.Count - 1
            X = PD.DefaultPageSettings.Margins.Left
            Dim maxHeight As Integer = 0
            ' Subitems index ColumnWidths, so an item must not have more subitems than there are
            ' columns.
            For i1 As Integer = 0 To Items(j1).SubItems.Count - 1
                cellText = Items(j1).SubItems(i1).Text
                cellWidth = Convert.ToInt32((ColumnWidths(i1) * (PageWidth - Columns.Count * _ColumnPadding)) / TotalConstantWidth)
                Dim cellF As Font = Items(j1).Font
                Dim cellS As New SizeF(cellWidth - _ColumnPadding, 100)
                Dim cellSize As SizeF = e.Graphics.MeasureString(cellText, cellF, cellS, SF)
                ' Caps the cell at _maxCellLines lines and adds VSpacing. With a 14-unit font, 2
                ' lines and VSpacing 2, a cell is at most 30 high.
                cellSize.Height = Math.Min(cellSize.Height, cellF.GetHeight(e.Graphics) * _maxCellLines) + VSpacing
                ' The row height is the tallest cell in the row.
                If cellSize.Height > maxHeight Then
                    maxHeight = Convert.ToInt32(cellSize.Height)
                End If

                Dim Alignment As HorizontalAlignment = Columns(i1).TextAlign
                Select Case Alignment
                    Case HorizontalAlignment.Center
                        SF.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left
                        SF.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right
                        SF.Alignment = StringAlignment.Far
                End Select
                ' Excludes the VSpacing added above, so text stays inside the measured cell.
                Dim rectF1 As New RectangleF(X + _ColumnPadding, Y, cellWidth - _ColumnPadding, cellSize.Height - VSpacing)
                e.Graphics.DrawString(cellText, cellF, TextBrush, rectF1, SF)
                X += cellWidth + _ColumnPadding

            Next
            Y += maxHeight + VSpacing
            If PD.DefaultPageSettings.Landscape Then
                e.Graphics.DrawLine(New Pen(_borderColor), PD.DefaultPageSettings.Margins.Left, Y, PD.DefaultPageSettings.Margins.Left + PageWidth, Y)
            Else
                e.Graphics.DrawLine(New Pen(_borderColor), PD.DefaultPageSettings.Margins.Left, Y, PD.DefaultPageSettings.Margins.Left + PageWidth + 1, Y)
            End If
            ' Breaks the page once Y passes 95% of the way to the bottom margin edge; with PHeight
            ' 1100 and bottom margin 100 that is Y > 950. The check runs after a row is drawn, so
            ' the row that crosses the line stays on this page. After the last row the page is
            ' closed below, with no page of headings alone after it.
            If Y > 0.95 * (PHeight - PD.DefaultPageSettings.Margins.Bottom) AndAlso j1 < Items.Count - 1 Then 'sarebbe PageHeight
                X = PD.DefaultPageSettings.Margins.Left
                ' Closes the page with vertical lines from Ytop to Y at each column's left edge,
                ' then one at the right edge and a bottom line.
                For Ix As Integer = 0 To Columns.Count - 1

                    e.Graphics.DrawLine(New Pen(_borderColor), X, Ytop, X, Y)
                    cellWidth = Convert.ToInt32((ColumnWidths(Ix) * (PageWidth - Columns.Count * _ColumnPadding)) / TotalConstantWidth)
                    X += cellWidth + _ColumnPadding
                Next
                e.Graphics.DrawLine(New Pen(_borderColor), X, Ytop, X, Y)
                e.Graphics.DrawLine(New Pen(_borderColor), PD.DefaultPageSettings.Margins.Left, Y, PD.DefaultPageSettings.Margins.Left + PageWidth, Y)
                e.HasMorePages = True
                ' The next page continues with the item after the last one drawn here.
                StartItem = j1 + 1


                Exit Sub
            End If
        Next
        X = PD.DefaultPageSettings.Margins.Left

        ' Closes the last page the same way, from Ytop down to the last row.
        For Ix As Integer = 0 To Columns.Count - 1
            e.Graphics.DrawLine(New Pen(_borderColor), X, Ytop, X, Y)
            cellWidth = Convert.ToInt32((ColumnWidths(Ix) * (PageWidth - Columns.Count * _ColumnPadding)) / TotalConstantWidth)
            X += cellWidth + _ColumnPadding
        Next
        e.Graphics.DrawLine(New Pen(_borderColor), X, Ytop, X, Y)

        e.Graphics.DrawLine(New Pen(_borderColor), PD.DefaultPageSettings.Margins.Left, Y, PD.DefaultPageSettings.Margins.Left + PageWidth - _ColumnPadding, Y)
        e.HasMorePages = False
        ' Resets the item and page counters so the next print or preview starts at the first item.
        StartItem = 0
        PageNo = 0
    End Sub

#End Region
#Region "Private Print Procedure"


    ''' <summary>
    ''' Reads and advances the class fields X and Y, and leaves Ytop at the first line below the
    ''' headings.
    ''' </summary>
    Private Sub PrintPageHeader(ByRef G As Graphics)
        Dim PageWidth As Integer = PWidth - (PD.DefaultPageSettings.Margins.Left + PD.DefaultPageSettings.Margins.Right)
        Dim PageHeight As Integer = PHeight - (PD.DefaultPageSettings.Margins.Top + PD.DefaultPageSettings.Margins.Bottom)
        Dim SFCentered As New StringFormat
        ' Far right-aligns the page number on the same line as the left-aligned date; it is
        ' switched to Center for the title.
        SFCentered.Alignment = StringAlignment.Far
        If _PrintReportDate Then
            G.DrawString("PRINTED ON " & Date.Today.ToShortDateString, _TitleSmallFont, New SolidBrush(Color.DarkGray), X, Y)
        End If
        If _PrintPageNumbers Then
            G.DrawString("PAGE No " & PageNo.ToString, _TitleSmallFont, New SolidBrush(Color.DarkGray), New RectangleF(X, Y, PageWidth, _TitleSmallFont.GetHeight(G)), SFCentered)
        End If
        If PrintReportDate Or PrintPageNumbers Then
            Y += Convert.ToInt32(_TitleSmallFont.GetHeight(G) + VSpacing)
        End If
        If _ReportTitle.Trim <> "" Then
            SFCentered.Alignment = StringAlignment.Center
            G.DrawString(_ReportTitle, _TitleLargeFont, _TitlesBrush, New RectangleF(X, Y, PageWidth, _TitleLargeFont.GetHeight(G)), SFCentered)
            ' Leaves half a title line of space below the title.
            Y += Convert.ToInt32(1.5 * _TitleLargeFont.GetHeight(G))
        End If
        Ytop = Y
    End Sub
#End Region
#End Region

End Class
