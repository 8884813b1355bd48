Imports System.Drawing.Printing

''' <summary>
''' 画面印刷: the form as it stands on screen, on one page of the default printer.
''' </summary>
Module basPrintForm
    Private bmpForm As Bitmap

    Public Sub PrintForm(ByVal frm As Form)
        Dim pd As New PrintDocument

        '画面のとおりに取り込む(DrawToBitmapは子コントロールを描かない環境があるため)
        bmpForm = New Bitmap(frm.Width, frm.Height)
        Using g As Graphics = Graphics.FromImage(bmpForm)
            g.CopyFromScreen(frm.Bounds.Location, Point.Empty, frm.Bounds.Size)
        End Using

        AddHandler pd.PrintPage, AddressOf printPage
        pd.Print()
        pd.Dispose()
        bmpForm.Dispose()
        bmpForm = Nothing
    End Sub
    ''' <summary>
    ''' Draws the image inside the page's margins, scaled down to fit and never enlarged.
    ''' </summary>
    Private Sub printPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim sngScale As Single = Math.Min(1.0!, Math.Min(e.MarginBounds.Width / bmpForm.Width, e.MarginBounds.Height / bmpForm.Height))

        e.Graphics.DrawImage(bmpForm, e.MarginBounds.Left, e.MarginBounds.Top, bmpForm.Width * sngScale, bmpForm.Height * sngScale)
        e.HasMorePages = False
    End Sub
End Module
