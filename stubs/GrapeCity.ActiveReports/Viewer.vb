' Stand-in for the report viewer control, which can't be had here: a toolbar of the viewer's named
' buttons over the document's pages, shown one under another and scrolling.
Imports System.Collections.Specialized
Imports GrapeCity.ActiveReports.Document

Namespace GrapeCity.ActiveReports.Viewer.Win
    Public Class Viewer
        Inherits Control

        Private Const ButtonNames As String = "tsbToogleSidebar tsbPrint tsbGalleyMode tsbCopy tsbFind tsbZoomOut tsbZoomIn " &
            "tsbFitWidth tsbFitPage tsbSinglePage tsbContinuousMode tsbFirstPage tsbPrevPage tstbCurrent tsbNextPage tsbLastPage " &
            "tsbHistoryBack tsbHistoryForward tsbBackToParent tsbRefresh cancelButton tsbPanMode tsbCopySelect tsbSnapshot tsbTouchMode"
        Private ReadOnly pagesPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True,
            .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
        Private shownDocument As SectionDocument

        Public ReadOnly Property Toolbar As New ViewerToolbar()
        ''' <summary>
        ''' The sidebar and its panels are never shown in this stub, and their settings are only
        ''' kept, unlike the ActiveReports viewer, which shows them beside the pages.
        ''' </summary>
        Public ReadOnly Property Sidebar As New ViewerSidebar()
        Public ReadOnly Property ReportViewer As New ReportViewerView()
        Public Property CurrentPage As Integer
        Public Property PreviewPages As Integer

        Public Sub New()
            For Each buttonName In ButtonNames.Split(" "c)
                ' These buttons only carry the viewer's names and do nothing when clicked, unlike
                ' the ActiveReports toolbar's printing, zoom and paging buttons.
                Toolbar.ToolStrip.Items.Add(New ToolStripButton(buttonName) With {.Name = buttonName})
            Next
            Controls.Add(pagesPanel)
            Controls.Add(Toolbar.ToolStrip)
        End Sub

        ''' <summary>The pages shown, also those that the document gets after it is set.</summary>
        Public Property Document As SectionDocument
            Get
                Return shownDocument
            End Get
            Set(value As SectionDocument)
                shownDocument = value
                AddHandler value.Pages.CollectionChanged, AddressOf ShowPages
                ShowPages(value, Nothing)
            End Set
        End Property

        Private Sub ShowPages(sender As Object, e As NotifyCollectionChangedEventArgs)
            pagesPanel.Controls.Clear()
            For Each page In shownDocument.Pages
                pagesPanel.Controls.Add(New PictureBox With {.Image = page, .SizeMode = PictureBoxSizeMode.Zoom,
                    .Size = New Size(CInt(page.Width * 96 / page.HorizontalResolution), CInt(page.Height * 96 / page.VerticalResolution))})
            Next
        End Sub
    End Class

    Public Class ViewerToolbar
        Public ReadOnly Property ToolStrip As New ToolStrip()
    End Class

    Public Class ReportViewerView
        Public Property SplitView As Boolean
    End Class

    Public Class ViewerSidebar
        Public Property Width As Integer
        Public ReadOnly Property ParametersPanel As New SidebarPanel()
        Public ReadOnly Property SearchPanel As New SidebarPanel()
        Public ReadOnly Property ThumbnailsPanel As New SidebarPanel()
        Public ReadOnly Property TocPanel As New SidebarPanel()
    End Class

    Public Class SidebarPanel
        Public Property ContextMenu As ContextMenu
        Public Property Width As Integer
        Public Property Text As String
    End Class
End Namespace
