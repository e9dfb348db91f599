' Stand-in for PerpetuumSoft Reporting: the report manager with its named data sources, the file report
' slot that loads, saves and renders a template, the document, and the PDF export filter component.
' Templates are in the stand-in's own plain line format, one element a line ("#" starts a comment):
'   Title: <text>                      Heading: <text>
'   Field: <source>.<column> | <label>  (the value in the source table's first row)
'   Image: <source>.<column>            (a Byte() holding an encoded image)
'   Table: <source> | <col1>, <col2> | <heading1>, <heading2>   (every row of the source table)
Namespace PerpetuumSoft.Reporting.DOM

    ''' <summary>A template (its Lines) or, once rendered, the filled-in page elements (its Items).</summary>
    Public Class Document
        Public Lines As New List(Of String)
        Public Items As New List(Of Item)

        ''' <summary>One rendered element: Kind is Title, Heading, Field, Image or Table.</summary>
        Public Class Item
            Public Kind As String
            Public Text As String
            Public Picture As Image
            Public Table As DataTable
        End Class
    End Class
End Namespace

Namespace PerpetuumSoft.Reporting.Components

    ''' <summary>Data sources by name.</summary>
    Public Class ObjectPointerCollection
        Inherits Dictionary(Of String, Object)

        Public Sub New(names As String(), objects As Object())
            For i = 0 To names.Length - 1
                Add(names(i), objects(i))
            Next
        End Sub
    End Class

    Public Class ReportManager
        Inherits System.ComponentModel.Component

        Public Property DataSources As New ObjectPointerCollection(New String() {}, New Object() {})
        Public ReadOnly Property Reports As New ReportSlotCollection(Me)

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class ReportSlotCollection
        Inherits List(Of ReportSlot)
        Private ReadOnly owner As ReportManager

        Friend Sub New(owner As ReportManager)
            Me.owner = owner
        End Sub

        ''' <summary>Adds the slots; they render from this manager's data sources.</summary>
        Public Overloads Sub AddRange(slots As ReportSlot())
            For Each slot In slots
                slot.Manager = owner
                Add(slot)
            Next
        End Sub
    End Class

    Public Class ReportSlot
        Inherits System.ComponentModel.Component

        Public Property ReportName As String
        Public Property Manager As ReportManager
        ''' <summary>The result of the last RenderDocument.</summary>
        Public Property RenderedDocument As PerpetuumSoft.Reporting.DOM.Document
    End Class

    ''' <summary>A report whose template is the file at FilePath.</summary>
    Public Class FileReportSlot
        Inherits ReportSlot

        Public Property FilePath As String

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Function LoadReport() As PerpetuumSoft.Reporting.DOM.Document
            Dim doc As New PerpetuumSoft.Reporting.DOM.Document
            doc.Lines.AddRange(File.ReadAllLines(FilePath))
            Return doc
        End Function

        Public Sub SaveReport(doc As PerpetuumSoft.Reporting.DOM.Document)
            File.WriteAllLines(FilePath, doc.Lines)
        End Sub

        ''' <summary>Fills the template at FilePath from the manager's data sources into RenderedDocument.</summary>
        Public Sub RenderDocument()
            Dim page As New PerpetuumSoft.Reporting.DOM.Document
            For Each line In LoadReport().Lines
                Dim colon = line.IndexOf(":"c)
                If colon < 0 OrElse line.TrimStart().StartsWith("#") Then Continue For
                Dim item As New PerpetuumSoft.Reporting.DOM.Document.Item With {.Kind = line.Substring(0, colon).Trim()}
                Dim parts = Array.ConvertAll(line.Substring(colon + 1).Split("|"c), Function(p) p.Trim())
                Select Case item.Kind
                    Case "Title", "Heading"
                        item.Text = parts(0)
                    Case "Field"
                        item.Text = parts(1) & ": " & Convert.ToString(FieldValue(parts(0)))
                    Case "Image"
                        ' Copied into a new Bitmap: under Mono a JPEG straight from the stream is not drawn.
                        item.Picture = New Bitmap(Image.FromStream(New MemoryStream(DirectCast(FieldValue(parts(0)), Byte()))))
                    Case "Table"
                        Dim source = DirectCast(Manager.DataSources(parts(0)), DataTable)
                        Dim columns = Array.ConvertAll(parts(1).Split(","c), Function(c) c.Trim())
                        item.Table = New DataTable
                        For Each heading In parts(2).Split(","c)
                            item.Table.Columns.Add(heading.Trim())
                        Next
                        For Each row As DataRow In source.Rows
                            item.Table.Rows.Add(Array.ConvertAll(columns, Function(c) CObj(Convert.ToString(row(c)))))
                        Next
                    Case Else
                        Continue For
                End Select
                page.Items.Add(item)
            Next
            RenderedDocument = page
        End Sub

        ''' <summary>The value of "source.column" in the first row of that source table.</summary>
        Private Function FieldValue(reference As String) As Object
            Dim dot = reference.IndexOf("."c)
            Dim source = DirectCast(Manager.DataSources(reference.Substring(0, dot)), DataTable)
            Return source.Rows(0)(reference.Substring(dot + 1))
        End Function
    End Class
End Namespace

Namespace PerpetuumSoft.Reporting.Export

    ''' <summary>Further export settings; none are used.</summary>
    Public Class ExtraParameters
    End Class
End Namespace

Namespace PerpetuumSoft.Reporting.Export.Pdf

    ''' <summary>The PDF export settings component; nothing exports through it.</summary>
    Public Class PdfExportFilter
        Inherits System.ComponentModel.Component

        Public Property ChangePermissionsPassword As String
        Public Property Compress As Boolean
        Public Property ExtraParameters As PerpetuumSoft.Reporting.Export.ExtraParameters
        Public Property UserPassword As String

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace PerpetuumSoft.Reporting.View

    ''' <summary>Shows the rendered document of its Source: text lines, images and one grid per table.</summary>
    Public Class ReportViewer
        Inherits FlowLayoutPanel

        Public Property Source As PerpetuumSoft.Reporting.Components.ReportSlot
        ' The stand-in's viewer has no toolbar, so these switches only record the choice.
        Public Property ShowContent As Boolean = True
        Public Property ShowDesigner As Boolean = True
        Public Property ShowOpen As Boolean = True
        Public Property ShowRefresh As Boolean = True
        Public Property ShowSave As Boolean = True

        Public Sub New()
            Dock = DockStyle.Fill
            AutoScroll = True
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            BackColor = Color.White
        End Sub

        Friend Sub ShowDocument()
            Controls.Clear()
            If Source Is Nothing OrElse Source.RenderedDocument Is Nothing Then Return
            For Each item In Source.RenderedDocument.Items
                Select Case item.Kind
                    Case "Image"
                        Controls.Add(New PictureBox With {.Image = item.Picture, .SizeMode = PictureBoxSizeMode.AutoSize})
                    Case "Table"
                        Controls.Add(New DataGridView With {.DataSource = item.Table, .ReadOnly = True, .AllowUserToAddRows = False,
                            .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
                            .Width = 700, .Height = Math.Min(400, 30 + 22 * item.Table.Rows.Count)})
                    Case Else
                        Dim size = If(item.Kind = "Title", 16, If(item.Kind = "Heading", 12, 9))
                        Controls.Add(New Label With {.Text = item.Text, .AutoSize = True,
                            .Font = New Font(Font.FontFamily, size, If(item.Kind = "Field", FontStyle.Regular, FontStyle.Bold))})
                End Select
            Next
        End Sub
    End Class

    Public Class PreviewForm
        Inherits Form

        Public ReadOnly Property ReportViewer As New ReportViewer

        Public Sub New()
            Text = "Preview"
            Size = New Size(760, 600)
            Controls.Add(ReportViewer)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            ReportViewer.ShowDocument()
            MyBase.OnLoad(e)
        End Sub
    End Class
End Namespace
