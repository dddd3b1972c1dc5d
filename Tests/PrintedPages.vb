Imports System.Drawing.Printing

' Draws each printed page on a white bitmap of the paper's size at 100 dpi, so one pixel is one hundredth of an
' inch, the unit of the envelope templates' and label sheets' positions.
Friend Class PageRecorder
    Inherits PrintController
    Public Pages As New List(Of Bitmap)

    Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
        Dim page As New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
        page.SetResolution(100, 100)
        Pages.Add(page)
        Dim g = Graphics.FromImage(page)
        g.Clear(Color.White)
        Return g
    End Function

    Public Overrides Sub OnEndPage(document As PrintDocument, e As PrintPageEventArgs)
        e.Graphics.Dispose()
    End Sub

    ' The box holding every dark pixel of the area (any channel below half, so the grey edges of a stretched
    ' image count), or an empty one when the area is blank.
    Public Shared Function Ink(page As Bitmap, area As Rectangle) As Rectangle
        Dim found = Rectangle.Empty
        For y = area.Top To Math.Min(area.Bottom, page.Height) - 1
            For x = area.Left To Math.Min(area.Right, page.Width) - 1
                Dim c = page.GetPixel(x, y)
                If c.R < 128 OrElse c.G < 128 OrElse c.B < 128 Then
                    Dim dot As New Rectangle(x, y, 1, 1)
                    found = If(found.IsEmpty, dot, Rectangle.Union(found, dot))
                End If
            Next
        Next
        Return found
    End Function

    ' How many lines of text the area holds: runs of rows with ink, parted by blank rows.
    Public Shared Function TextLines(page As Bitmap, area As Rectangle) As Integer
        Dim blank = True
        For y = area.Top To area.Bottom - 1
            Dim inked = Not Ink(page, New Rectangle(area.Left, y, area.Width, 1)).IsEmpty
            If inked And blank Then TextLines += 1
            blank = Not inked
        Next
    End Function
End Class
