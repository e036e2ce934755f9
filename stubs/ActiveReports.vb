'------------------------------------------------------------------------------
' Plain stand-in for the report engine (DataDynamics.ActiveReports): builds the
' sections and controls from an embedded layout, fires DataInitialize, FetchData
' and the sections' Format, fills bound controls from Fields and keeps the shown
' rows as text pages. A viewer control shows them, printing writes them to a
' spool folder in place of a printer, and the PDF export writes a simple PDF.
'------------------------------------------------------------------------------
Imports System.IO
Imports System.Text
Imports System.Xml

Namespace DataDynamics.ActiveReports

    Public Enum SummaryRunning
        None
        Group
        All
    End Enum

    Public Class ARControl
        Public Name As String
        Public DataField As String
        Public Summary As String
        Public Text As String = ""
        Public Visible As Boolean = True
        Public Left As Single
        Public Top As Single
        Public Width As Integer           '文字幅（半角）

        ''' <summary>The text padded to Width, a full-width character counting two.</summary>
        Friend Function Cell() As String
            Dim intWidth As Integer = Text.Sum(Function(ch) If(AscW(ch) > 255, 2, 1))
            Return Text & New String(" "c, Math.Max(0, Width - intWidth))
        End Function
    End Class

    Public Class TextBox
        Inherits ARControl
        Public SummaryRunning As SummaryRunning
    End Class

    Public Class Label
        Inherits ARControl
    End Class

    Public Class Line
        Inherits ARControl
    End Class

    Public Class Section
        Public Name As String
        Public Visible As Boolean = True
        Public BackColor As Color
        Public ReadOnly Controls As New List(Of ARControl)
        Public ReadOnly Bookmarks As New List(Of String)
        Public Event Format(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub AddBookmark(ByVal strText As String)
            Bookmarks.Add(strText)
        End Sub

        Friend Sub DoFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Text of the visible controls, a line for each Top, left to right.</summary>
        Friend Function Render() As String
            Dim lines As New List(Of String)
            ' Nothing is drawn, unlike ActiveReports: each visible control other than a Line
            ' becomes its text padded to Width, and the controls sharing a Top make one line,
            ' ordered by Left.
            For Each grp In Controls.Where(Function(c) c.Visible AndAlso TypeOf c IsNot Line).GroupBy(Function(c) c.Top).OrderBy(Function(g) g.Key)
                lines.Add(String.Join(" ", grp.OrderBy(Function(c) c.Left).Select(Function(c) c.Cell())).TrimEnd())
            Next
            Return String.Join(vbLf, lines)
        End Function
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Field
        Public Name As String
        Public Value As Object
    End Class

    Public Class FieldCollection
        Private ReadOnly mdic As New Dictionary(Of String, Field)
        Public Sub Add(ByVal strName As String)
            mdic(strName) = New Field With {.Name = strName}
        End Sub
        Default Public ReadOnly Property Item(ByVal strName As String) As Field
            Get
                Return mdic(strName)
            End Get
        End Property
        Friend Function Contains(ByVal strName As String) As Boolean
            Return strName IsNot Nothing AndAlso mdic.ContainsKey(strName)
        End Function
    End Class

    Public Class ActiveReport
        Public Const RowsPerPage As Integer = 40

        Public ReadOnly Fields As New FieldCollection
        Public Document As Document.Document
        Private ReadOnly mdicSections As New Dictionary(Of String, Section)

        Public Event DataInitialize(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public Class FetchEventArgs
            Inherits EventArgs
            Public EOF As Boolean
        End Class

        Public ReadOnly Property Sections(ByVal strName As String) As Section
            Get
                Return mdicSections(strName)
            End Get
        End Property

        ''' <summary>Sections and controls from the layout embedded in the assembly of t.</summary>
        Public Sub LoadLayout(ByVal t As Type, ByVal strResource As String)
            Dim doc As New XmlDocument
            Using st As Stream = t.Assembly.GetManifestResourceStream(strResource)
                doc.Load(st)
            End Using
            For Each xs As XmlElement In doc.DocumentElement.SelectNodes("Section")
                Dim sec As Section = CType(Activator.CreateInstance(Type.GetType("DataDynamics.ActiveReports." & xs.GetAttribute("Type"))), Section)
                sec.Name = xs.GetAttribute("Name")
                For Each xc As XmlElement In xs.SelectNodes("Control")
                    Dim ctl As ARControl = CType(Activator.CreateInstance(Type.GetType("DataDynamics.ActiveReports." & xc.GetAttribute("Type"))), ARControl)
                    ctl.Name = xc.GetAttribute("Name")
                    ctl.DataField = xc.GetAttribute("DataField")
                    ctl.Summary = xc.GetAttribute("Summary")
                    ctl.Text = xc.GetAttribute("Text")
                    ctl.Left = CSng(Val(xc.GetAttribute("Left")))
                    ctl.Top = CSng(Val(xc.GetAttribute("Top")))
                    ctl.Width = CInt(Val(xc.GetAttribute("Width")))
                    sec.Controls.Add(ctl)
                Next
                mdicSections(sec.Name) = sec
            Next
        End Sub

        Private Sub Bind(ByVal sec As Section, ByVal intPage As Integer)
            For Each ctl As ARControl In sec.Controls
                If Fields.Contains(ctl.DataField) Then ctl.Text = CStr(If(Fields(ctl.DataField).Value, ""))
                ' Only PageNumber and PageCount are filled in; no other summary, running or not,
                ' is ever totalled here, unlike ActiveReports.
                If ctl.Summary = "PageNumber" Then ctl.Text = CStr(intPage)
                If ctl.Summary = "PageCount" Then ctl.Text = "{PAGES}"
            Next
        End Sub

        Private Function Part(ByVal strName As String, ByVal intPage As Integer) As String
            If Not mdicSections.ContainsKey(strName) Then Return ""
            Dim sec As Section = mdicSections(strName)
            Bind(sec, intPage)
            sec.DoFormat()
            Return If(sec.Visible, sec.Render(), "")
        End Function

        ''' <summary>Runs the report: every fetched record whose Detail stays visible is a row.</summary>
        Public Sub Run()
            Dim pages As New List(Of StringBuilder)
            Dim intRows As Integer = RowsPerPage
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            Do
                Dim e As New FetchEventArgs
                RaiseEvent FetchData(Me, e)
                If e.EOF Then Exit Do
                Dim strRow As String = Part("Detail", pages.Count)
                If Not mdicSections("Detail").Visible Then Continue Do
                ' Pages break after a fixed RowsPerPage rows, not by section heights as in
                ' ActiveReports: 41 rows give a second page of one row.
                If intRows >= RowsPerPage Then
                    pages.Add(New StringBuilder(Part("PageHeader", pages.Count + 1) & vbLf))
                    intRows = 0
                End If
                pages(pages.Count - 1).Append(strRow & vbLf)
                intRows += 1
            Loop
            If pages.Count = 0 Then pages.Add(New StringBuilder(Part("PageHeader", 1) & vbLf))
            Dim lst As New List(Of String)
            For i As Integer = 0 To pages.Count - 1
                ' Footers are formatted only after the last fetch, not as each page ends as in
                ' ActiveReports; {PAGES} then becomes the page count.
                pages(i).Append(Part("PageFooter", i + 1))
                lst.Add(pages(i).ToString().Replace("{PAGES}", CStr(pages.Count)))
            Next
            Document = New Document.Document(lst)
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Document
    ''' <summary>The pages of a run report, as text.</summary>
    Public Class Document
        Public ReadOnly Pages As List(Of String)

        Public Sub New(ByVal lstPages As List(Of String))
            Pages = lstPages
        End Sub

        ''' <summary>In place of a printer: the pages go to a file in the SPOOL folder beside the exe.</summary>
        Public Function Print(ByVal strPrinter As String) As String
            ' The pages are joined by form feeds and written as UTF-8; strPrinter only names the
            ' file, with 標準 when it is empty, and the file's path is returned.
            Dim strDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SPOOL")
            Directory.CreateDirectory(strDir)
            Dim strFile As String = Path.Combine(strDir, If(String.IsNullOrEmpty(strPrinter), "標準", strPrinter) & "_" & Now.ToString("yyyyMMddHHmmssfff") & ".txt")
            File.WriteAllText(strFile, String.Join(vbFormFeed, Pages), Encoding.UTF8)
            Return strFile
        End Function
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Export.Pdf
    ''' <summary>Writes the pages as a PDF (Japanese CID font, UCS-2 text with a ToUnicode map).</summary>
    Public Class PdfExport
        ''' <summary>
        ''' Unlike ActiveReports' export, no layout is kept: each page is A4 landscape and each text
        ''' line is printed in one fixed 9-point font, line by line from the top left.
        ''' </summary>
        Public Sub Export(ByVal doc As Document.Document, ByVal strFile As String)
            Dim objs As New List(Of String)
            Dim kids As New List(Of String)
            Dim intFirstPage As Integer = 5
            objs.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objs.Add("")
            objs.Add("<< /Type /Font /Subtype /Type0 /BaseFont /HeiseiKakuGo-W5 /Encoding /UniJIS-UCS2-H /DescendantFonts [<< /Type /Font /Subtype /CIDFontType0 /BaseFont /HeiseiKakuGo-W5 /CIDSystemInfo << /Registry (Adobe) /Ordering (Japan1) /Supplement 2 >> /FontDescriptor << /Type /FontDescriptor /FontName /HeiseiKakuGo-W5 /Flags 4 /FontBBox [0 -120 1000 880] /ItalicAngle 0 /Ascent 880 /Descent -120 /CapHeight 700 /StemV 80 >> /DW 1000 >>] /ToUnicode 4 0 R >>")
            Dim cmap As New StringBuilder("/CIDInit /ProcSet findresource begin 12 dict begin begincmap /CMapName /UCS2 def /CMapType 2 def 1 begincodespacerange <0000> <FFFF> endcodespacerange" & vbLf)
            For intHi As Integer = 0 To 255 Step 64
                cmap.Append("64 beginbfrange" & vbLf)
                For i As Integer = intHi To intHi + 63
                    cmap.AppendFormat("<{0:X2}00> <{0:X2}FF> <{0:X2}00>" & vbLf, i)
                Next
                cmap.Append("endbfrange" & vbLf)
            Next
            cmap.Append("endcmap CMapName currentdict /CMap defineresource pop end end")
            objs.Add(StreamObject(cmap.ToString()))
            For Each strPage As String In doc.Pages
                Dim content As New StringBuilder("BT /F1 9 Tf 11 TL 30 565 Td" & vbLf)
                For Each strLine As String In strPage.Split(ChrW(10))
                    content.Append("<" & BitConverter.ToString(Encoding.BigEndianUnicode.GetBytes(strLine)).Replace("-", "") & "> Tj T*" & vbLf)
                Next
                content.Append("ET")
                kids.Add((objs.Count + 1) & " 0 R")
                objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 842 595] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (objs.Count + 2) & " 0 R >>")
                objs.Add(StreamObject(content.ToString()))
            Next
            objs(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & kids.Count & " >>"
            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i As Integer = 0 To objs.Count - 1
                offsets.Add(pdf.Length)
                pdf.Append((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
            Next
            Dim intXref As Integer = pdf.Length
            pdf.Append("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each intOff As Integer In offsets
                pdf.Append(intOff.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer << /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & intXref & vbLf & "%%EOF" & vbLf)
            File.WriteAllText(strFile, pdf.ToString(), Encoding.ASCII)
        End Sub

        Private Shared Function StreamObject(ByVal strData As String) As String
            Return "<< /Length " & strData.Length & " >>" & vbLf & "stream" & vbLf & strData & vbLf & "endstream"
        End Function
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Viewer
    ''' <summary>Shows the pages of a report document.</summary>
    Public Class Viewer
        Inherits UserControl
        Private ReadOnly mtxtPages As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .BackColor = Color.White}
        Private mdoc As Document.Document

        Public Sub New()
            Controls.Add(mtxtPages)
        End Sub

        Public Property Document As Document.Document
            Get
                Return mdoc
            End Get
            Set(ByVal value As Document.Document)
                mdoc = value
                ' Unlike the ActiveReports viewer, the pages show as plain text in one box, each
                ' separated from the next by a line of 80 dashes.
                mtxtPages.Text = String.Join(vbCrLf & New String("-"c, 80) & vbCrLf, value.Pages).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)
            End Set
        End Property
    End Class
End Namespace
