' Stand-in for the DataDynamics.ActiveReports report engine, which can't be had here: a plain
' renderer written from the program's calls. LoadLayout reads the program's own layout (.rpx, an
' XML list of sections and their controls in order); Run raises DataInitialize, then FetchData
' until EOF, fills the controls bound to Fields and lays the sections out into pages.
Imports DataDynamics.ActiveReports.Document

Namespace DataDynamics.ActiveReports

    Public Class ARControl
        Public Left, Top, Width, Height As Single
        Public FontSize As Single
        Public Alignment As StringAlignment
        Public DataField As String
        Public Property Text As String
    End Class

    Public Class Label
        Inherits ARControl
    End Class

    Public Class TextBox
        Inherits ARControl
    End Class

    Public Class Line
        Inherits ARControl
    End Class

    Public Class Section
        Public Name As String
        Public Height As Single
        Public Property BackColor As Color
        Public Property Visible As Boolean = True
        Public ReadOnly Property Controls As New List(Of ARControl)
        Public Event Format As EventHandler
        Friend mDocument As Document.Document

        Public Sub AddBookmark(ByVal text As String)
            mDocument.Bookmarks.Add(New Bookmark With {.Text = text, .Page = mDocument.Pages.Count})
        End Sub

        Friend Sub OnFormat()
            ' Only sections that go through Place raise Format here. The page header, group header
            ' and page footer are drawn without it, whereas ActiveReports raises Format for those
            ' sections as well.
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class Field
        Public Property Value As Object
    End Class

    Public Class FieldCollection
        Inherits Dictionary(Of String, Field)

        Public Overloads Sub Add(ByVal name As String)
            Add(name, New Field)
        End Sub
    End Class

    Public Class ActiveReport

        Public Class FetchEventArgs
            Inherits EventArgs
            Public Property EOF As Boolean
        End Class

        Public Event DataInitialize As EventHandler
        Public Event FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property Sections As New Dictionary(Of String, Section)
        Public ReadOnly Property Document As New Document.Document

        Private mY As Single
        Private mBottom As Single

        ''' <summary>
        ''' Reads the layout embedded in type's assembly under resourceName.
        ''' </summary>
        Public Sub LoadLayout(ByVal type As Type, ByVal resourceName As String)
            Dim xmlReport As XElement = XElement.Load(type.Assembly.GetManifestResourceStream(resourceName))
            Document.PageWidth = CSng(xmlReport.@PageWidth)
            Document.PageHeight = CSng(xmlReport.@PageHeight)
            Document.Margin = CSng(xmlReport.@Margin)
            For Each xmlSection As XElement In xmlReport.Elements
                Dim sec As Section = CType(Activator.CreateInstance(System.Type.GetType("DataDynamics.ActiveReports." & xmlSection.Name.LocalName)), Section)
                sec.Name = xmlSection.@Name
                sec.Height = CSng(xmlSection.@Height)
                sec.mDocument = Document
                For Each xmlControl As XElement In xmlSection.Elements
                    Dim ctl As ARControl = CType(Activator.CreateInstance(System.Type.GetType("DataDynamics.ActiveReports." & xmlControl.Name.LocalName)), ARControl)
                    ctl.Left = CSng(xmlControl.@Left)
                    ctl.Top = CSng(xmlControl.@Top)
                    ctl.Width = CSng(xmlControl.@Width)
                    ctl.Height = CSng(xmlControl.@Height)
                    ctl.FontSize = CSng(If(xmlControl.@FontSize, "8"))
                    ctl.Alignment = CType([Enum].Parse(GetType(StringAlignment), If(xmlControl.@Align, "Near")), StringAlignment)
                    ctl.DataField = xmlControl.@DataField
                    ctl.Text = xmlControl.@Text
                    sec.Controls.Add(ctl)
                Next
                Sections.Add(sec.Name, sec)
            Next
        End Sub

        Private Function SectionOf(Of T As Section)() As T
            Return Sections.Values.OfType(Of T)().FirstOrDefault()
        End Function

        ''' <summary>
        ''' Runs the report into Document: report header, one detail per fetched row, group footer
        ''' and report footer, with the page header, the group header (the column titles' second
        ''' row) and the page footer on every page.
        ''' </summary>
        Public Sub Run()
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            NewPage()
            Place(SectionOf(Of ReportHeader)())
            Do
                Dim eArgs As New FetchEventArgs
                RaiseEvent FetchData(Me, eArgs)
                If eArgs.EOF Then Exit Do
                Place(SectionOf(Of Detail)())
            Loop
            Place(SectionOf(Of GroupFooter)())
            Place(SectionOf(Of ReportFooter)())
            Dim secFooter As PageFooter = SectionOf(Of PageFooter)()
            For intPage As Integer = 1 To Document.Pages.Count
                If secFooter IsNot Nothing Then
                    Render(secFooter, Document.Pages(intPage - 1), Document.PageHeight - Document.Margin - secFooter.Height)
                End If
                For Each item As DrawItem In Document.Pages(intPage - 1).Items
                    If item.Field = "PageNumber" Then item.Text = CStr(intPage)
                    If item.Field = "PageCount" Then item.Text = CStr(Document.Pages.Count)
                Next
            Next
        End Sub

        Private Sub NewPage()
            Document.Pages.Add(New Page)
            mY = Document.Margin
            Dim secFooter As PageFooter = SectionOf(Of PageFooter)()
            mBottom = Document.PageHeight - Document.Margin - If(secFooter Is Nothing, 0, secFooter.Height)
            ' Here the group header is redrawn at the top of every page and never per group.
            ' ActiveReports starts a group header when the group's data field changes.
            For Each secHeader As Section In New Section() {SectionOf(Of PageHeader)(), SectionOf(Of GroupHeader)()}
                If secHeader IsNot Nothing Then
                    Bind(secHeader)
                    Render(secHeader, Document.Pages.Last(), mY)
                    mY += secHeader.Height
                End If
            Next
        End Sub

        Private Sub Place(ByVal sec As Section)
            ' Visible is checked only here. The page header, group header and page footer are
            ' drawn even when hidden, while ActiveReports leaves out any invisible section.
            If sec Is Nothing OrElse Not sec.Visible Then Return
            Bind(sec)
            If mY + sec.Height > mBottom Then NewPage()
            sec.OnFormat()
            Render(sec, Document.Pages.Last(), mY)
            mY += sec.Height
        End Sub

        Private Sub Bind(ByVal sec As Section)
            For Each ctl As ARControl In sec.Controls
                If ctl.DataField IsNot Nothing AndAlso Fields.ContainsKey(ctl.DataField) Then
                    ctl.Text = If(Fields(ctl.DataField).Value, "").ToString()
                End If
            Next
        End Sub

        Private Sub Render(ByVal sec As Section, ByVal pg As Page, ByVal sngY As Single)
            If Not sec.BackColor.IsEmpty Then
                pg.Items.Add(New DrawItem With {.Kind = "Fill", .Color = sec.BackColor,
                    .Bounds = New RectangleF(Document.Margin, sngY, Document.PageWidth - Document.Margin * 2, sec.Height)})
            End If
            For Each ctl As ARControl In sec.Controls
                pg.Items.Add(New DrawItem With {.Kind = If(TypeOf ctl Is Line, "Line", "Text"), .Text = ctl.Text,
                    .Field = ctl.DataField, .FontSize = ctl.FontSize, .Alignment = ctl.Alignment,
                    .Bounds = New RectangleF(Document.Margin + ctl.Left, sngY + ctl.Top, ctl.Width, ctl.Height)})
            Next
        End Sub

    End Class

End Namespace
