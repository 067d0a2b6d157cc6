Imports System.Drawing.Imaging
Imports pmCharts

Public Class ChartTests
    ''' <summary>
    ''' Two calls share one form. The first, with a last argument of True, leaves the pane title
    ''' visible. The second, with False, hides it. The returned image is 393 - 378 = 15 pixels
    ''' narrower than the asked width of 393, and keeps the asked height of 262.
    ''' </summary>
    <Fact>
    Public Sub ChartImageIsTheAskedSizeLessTheLeftMarginAndSavedAsBmpAndJpg()
        Using form As New frmReport(Analysis(), CultureInfo.InvariantCulture, CultureInfo.InvariantCulture)
            Dim chart = CType(form.Controls("Chart1"), ChartFX.WinForms.Chart)
            ' Files that already start with pmPDF are noted first, so only the files these two
            ' calls write are counted.
            Dim before = IO.Directory.GetFiles(dspDirectoryMapper.Instance.TempDir, "pmPDF*")
            form.getReportChartImage(pmChart.pexChartType.CAPITAL_GROWTH_LINE, 262, 393, False, True)
            Assert.True(chart.GraphPane.Title.IsVisible)
            Dim image = form.getReportChartImage(pmChart.pexChartType.PERFORMANCE_DETAILS_BAR_STACKED_PERCENT_3D, 262, 393, False, False)
            Assert.False(chart.GraphPane.Title.IsVisible)
            Assert.Equal(New Size(378, 262), image.Size)
            Dim made = IO.Directory.GetFiles(dspDirectoryMapper.Instance.TempDir, "pmPDF*").Except(before).Select(Function(f) IO.Path.GetExtension(f))
            ' The two calls together leave two .bmp files and two .jpg files, compared after
            ' sorting.
            Assert.Equal({".bmp", ".bmp", ".jpg", ".jpg"}, made.OrderBy(Function(f) f))
        End Using
    End Sub

    <Fact>
    Public Sub ChartThatCannotBeDrawnShowsTheErrorAndGivesNoImage()
        ' Removing the InitialCapital value makes drawing the capital growth chart fail.
        Using form As New frmReport(Analysis(Sub(ds) ds.Tables("Value").Select("Name = 'InitialCapital'")(0).Delete()), CultureInfo.InvariantCulture, CultureInfo.InvariantCulture)
            Dim shown As String = Nothing
            ' The error is shown in a modal box that blocks the call. The timer ticks inside that
            ' box's message loop, reads its caption and closes it, which lets the call return.
            Dim answer As New Timer With {.Interval = 500}
            AddHandler answer.Tick, Sub()
                                        answer.Stop()
                                        Dim box = Application.OpenForms(Application.OpenForms.Count - 1)
                                        shown = box.Text
                                        box.Close()
                                    End Sub
            answer.Start()
            Dim image = form.getReportChartImage(pmChart.pexChartType.CAPITAL_GROWTH_LINE, 262, 393)
            ' Stopping here keeps a timer that never fired from closing some later window.
            answer.Stop()
            Assert.Null(image)
            Assert.Equal("Error Creating Chart", shown)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertBMPWritesTheOtherFormatBesideItOrAnswersFalse()
        Dim file = IO.Path.GetTempFileName()
        ' ConvertBMP answers a string, "True" or "False", rather than a Boolean.
        Dim converter As New ChartJPGImage(CObj(Nothing), file)
        Using bitmap As New Bitmap(4, 3)
            bitmap.Save(file & ".bmp", ImageFormat.Bmp)
        End Using
        ' The new file takes the name of the format as its extension, so here it ends in ".Png".
        Assert.Equal("True", converter.ConvertBMP(file & ".bmp", ImageFormat.Png))
        Assert.Equal(New Size(4, 3), Image.FromFile(file & ".Png").Size)
        ' A source file that does not exist gives "False" instead of an exception.
        Assert.Equal("False", converter.ConvertBMP(file & ".missing.bmp", ImageFormat.Png))
    End Sub
End Class
