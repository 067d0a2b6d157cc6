' Exports a chart to a bitmap file and re-saves it as a JPEG, returning the JPEG path. A
' constructor sets both file names through Initialize, which also deletes any old bitmap;
' MakeImage then does the export and conversion. ConvertBMP separately saves an existing bitmap in
' another format beside it.
Imports System.IO
Imports System.Drawing.Imaging
Public Class ChartJPGImage
    Private sFileNameTmp As String
	Private sFileName As String
    Private ChartFX1 As Object
	Dim ie As Image = Nothing

    Function ConvertBMP(ByVal BMPFullPath As String, ByVal imgFormat As ImageFormat) As String
        Dim retVal As Boolean
        Try
            'Instantiate Bitmap Image Object And Get The File 
            'Found At The Path Passed As An Argruement 
            Using bmp As Bitmap = New Bitmap(BMPFullPath)
                'Create New Output String
                Dim newStr As String = Path.GetDirectoryName(BMPFullPath)
                newStr = Path.Combine(newStr, Path.GetFileNameWithoutExtension(BMPFullPath))
                ' The extension is the format's name, so "C:\a\b.bmp" with ImageFormat.Png becomes
                ' "C:\a\b.Png".
                newStr = newStr & "." & imgFormat.ToString
                'Save The File In New Format
                bmp.Save(newStr, imgFormat)
            End Using
            retVal = True
        Catch
            'Exception Conveting The File 
            'File Not Converted 
            retVal = False
        End Try
        'Return Value
        Return retVal
    End Function

    Public Function MakeImage() As String
        Try
			' The bitmap must be written first because the Bitmap below reads it; Using releases
			' the file afterwards.
			SaveChartFile(ChartFX1, sFileNameTmp)
			' Bitmap aus Datei erstellen
			Using bmp As Bitmap = New Bitmap(sFileNameTmp)
				' JPG speichern
				bmp.Save(sFileName, ImageFormat.Jpeg)
			End Using
			Return sFileName
		Catch Ex As Exception
			Throw Ex
		End Try
	End Function

	Private Sub ImageRegKey()
	End Sub

	Private Sub SaveChartFile(ByVal chtFX As Object, ByVal sFileName As String)
		' The call is late-bound, so chtFX must expose an Export method taking this file format.
		chtFX.Export(ChartFX.WinForms.FileFormat.Bitmap, sFileName)
	End Sub

    Private Sub Initialize(ByVal chart1 As Object, ByVal fn As String)
        ChartFX1 = chart1
		' For "report.jpg" this gives "report.jpg" and "report.bmp"; every ".jpg" in the path is
		' removed, not only the last.
		fn = fn.Replace(".jpg", "")
		sFileName = fn + ".jpg"
		sFileNameTmp = fn + ".bmp"
		'Deletes file
		If Dir(sFileNameTmp) <> "" Then
			Kill(sFileNameTmp)
		End If
	End Sub

    Public Sub New(ByVal Chart1 As Object, ByVal fn As String)
		Initialize(Chart1, fn)
    End Sub

    Public Sub New(ByVal tempdir As String, ByVal chart1 As Object)
        Dim ra As New Random()
        Dim sPath As String
        Dim fileout As String

        sPath = tempdir
        If Not IO.Directory.Exists(sPath) Then MkDir(sPath)
        ' No separator is added, so tempdir needs a trailing one: "C:\tmp\" gives "C:\tmp\pmPDF"
        ' plus a random number.
        sPath = sPath & "pmPDF"
		fileout = sPath & ra.Next.ToString
        While (Dir(fileout) <> "")
            ' Retries use tempdir without the "pmPDF" prefix.
            fileout = tempdir & ra.Next.ToString
        End While

        Initialize(chart1, fileout)
    End Sub

End Class
