' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, which is not on this machine.
' Only the members the program calls: it prints an image of the form (or its client area) as shown on
' the screen through System.Drawing.Printing with the PrintAction and PrinterSettings it was given.
Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits System.ComponentModel.Component

        Public Enum PrintOption
            FullWindow
            ClientAreaOnly
        End Enum

        Private mSettings As Drawing.Printing.PrinterSettings

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As Drawing.Printing.PrintAction
        Public Property PrintFileName As String

        ''' <summary>The printer to use; the default printer when none was given.</summary>
        Public Property PrinterSettings As Drawing.Printing.PrinterSettings
            Get
                If mSettings Is Nothing Then mSettings = New Drawing.Printing.PrinterSettings
                Return mSettings
            End Get
            Set(ByVal value As Drawing.Printing.PrinterSettings)
                mSettings = value
            End Set
        End Property

        Public Sub Print(ByVal frm As Form, ByVal opt As PrintOption)
            ' The image is taken from the screen (Mono's DrawToBitmap leaves out the child controls),
            ' after pending paints, so changes made just before (a list hidden, a menu closed) show.
            Application.DoEvents()
            Dim area As Rectangle = frm.Bounds
            If opt = PrintOption.ClientAreaOnly Then area = frm.RectangleToScreen(frm.ClientRectangle)
            Dim img As New Bitmap(area.Width, area.Height)
            Using g As Graphics = Graphics.FromImage(img)
                g.CopyFromScreen(area.Location, Point.Empty, area.Size)
            End Using
            Using doc As New Drawing.Printing.PrintDocument
                doc.DocumentName = DocumentName
                doc.PrinterSettings = PrinterSettings
                doc.DefaultPageSettings = PrinterSettings.DefaultPageSettings
                If PrintAction = Drawing.Printing.PrintAction.PrintToFile Then
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = PrintFileName
                End If
                AddHandler doc.PrintPage, Sub(s As Object, e As Drawing.Printing.PrintPageEventArgs)
                                              ' A form larger than the margins is scaled down to fit the page.
                                              Dim fit As Single = Math.Min(1, Math.Min(e.MarginBounds.Width / img.Width, e.MarginBounds.Height / img.Height))
                                              e.Graphics.DrawImage(img, e.MarginBounds.X, e.MarginBounds.Y, img.Width * fit, img.Height * fit)
                                          End Sub
                doc.Print()
            End Using
        End Sub
    End Class
End Namespace
