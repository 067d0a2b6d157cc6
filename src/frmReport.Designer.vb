<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Me.Viewer1 = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
        Me.Chart1 = New ChartFX.WinForms.Chart()
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Viewer2 = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Viewer1
        '
        resources.ApplyResources(Me.Viewer1, "Viewer1")
        Me.Viewer1.BackColor = System.Drawing.SystemColors.Control
        Me.Viewer1.CurrentPage = 0
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.PreviewPages = 0
        Me.Viewer1.Sidebar.ParametersPanel.ContextMenu = Nothing
        Me.Viewer1.Sidebar.ParametersPanel.Width = 200
        Me.Viewer1.Sidebar.SearchPanel.ContextMenu = Nothing
        Me.Viewer1.Sidebar.SearchPanel.Width = 200
        Me.Viewer1.Sidebar.ThumbnailsPanel.ContextMenu = Nothing
        Me.Viewer1.Sidebar.ThumbnailsPanel.Width = 200
        Me.Viewer1.Sidebar.TocPanel.ContextMenu = Nothing
        Me.Viewer1.Sidebar.TocPanel.Text = "Table Of Contents"
        Me.Viewer1.Sidebar.TocPanel.Width = 200
        Me.Viewer1.Sidebar.Width = 200
        '
        'Chart1
        '
        resources.ApplyResources(Me.Chart1, "Chart1")
        Me.Chart1.Name = "Chart1"
        '
        'SaveFile
        '
        resources.ApplyResources(Me.SaveFile, "SaveFile")
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "Save32.ico")
        '
        'Viewer2
        '
        resources.ApplyResources(Me.Viewer2, "Viewer2")
        Me.Viewer2.CurrentPage = 0
        Me.Viewer2.Name = "Viewer2"
        Me.Viewer2.PreviewPages = 0
        Me.Viewer2.Sidebar.ParametersPanel.ContextMenu = Nothing
        Me.Viewer2.Sidebar.ParametersPanel.Text = "Parameters"
        Me.Viewer2.Sidebar.ParametersPanel.Width = 200
        Me.Viewer2.Sidebar.SearchPanel.ContextMenu = Nothing
        Me.Viewer2.Sidebar.SearchPanel.Text = "Search results"
        Me.Viewer2.Sidebar.SearchPanel.Width = 200
        Me.Viewer2.Sidebar.ThumbnailsPanel.ContextMenu = Nothing
        Me.Viewer2.Sidebar.ThumbnailsPanel.Text = "Page thumbnails"
        Me.Viewer2.Sidebar.ThumbnailsPanel.Width = 200
        Me.Viewer2.Sidebar.TocPanel.ContextMenu = Nothing
        Me.Viewer2.Sidebar.TocPanel.Text = "Document map"
        Me.Viewer2.Sidebar.TocPanel.Width = 200
        Me.Viewer2.Sidebar.Width = 200
        '
        'frmReport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Viewer2)
        Me.Controls.Add(Me.Viewer1)
        Me.Controls.Add(Me.Chart1)
        Me.Name = "frmReport"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Viewer1 As GrapeCity.ActiveReports.Viewer.Win.Viewer
    Friend WithEvents Chart1 As ChartFX.WinForms.Chart
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents imgToolbars As System.Windows.Forms.ImageList
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents Viewer2 As GrapeCity.ActiveReports.Viewer.Win.Viewer
End Class
