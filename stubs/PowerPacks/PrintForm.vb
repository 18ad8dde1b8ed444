' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, which is not on this machine.
' Only the members the program calls: it prints an image of the form (or its client area) through
' System.Drawing.Printing with the PrintAction and PrinterSettings it was given.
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
            Dim img As New Bitmap(frm.Width, frm.Height)
            frm.DrawToBitmap(img, New Rectangle(0, 0, frm.Width, frm.Height))
            If opt = PrintOption.ClientAreaOnly Then
                Dim org As Point = frm.PointToScreen(Point.Empty)
                Dim area As New Rectangle(org.X - frm.Left, org.Y - frm.Top, frm.ClientSize.Width, frm.ClientSize.Height)
                area.Intersect(New Rectangle(0, 0, img.Width, img.Height))
                img = img.Clone(area, img.PixelFormat)
            End If
            Using doc As New Drawing.Printing.PrintDocument
                doc.DocumentName = DocumentName
                doc.PrinterSettings = PrinterSettings
                doc.DefaultPageSettings = PrinterSettings.DefaultPageSettings
                If PrintAction = Drawing.Printing.PrintAction.PrintToFile Then
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = PrintFileName
                End If
                AddHandler doc.PrintPage, Sub(s As Object, e As Drawing.Printing.PrintPageEventArgs)
                                              e.Graphics.DrawImage(img, e.MarginBounds.Location)
                                          End Sub
                doc.Print()
            End Using
        End Sub
    End Class
End Namespace
