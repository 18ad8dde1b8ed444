' Stand-in for the gCursorLib drag-cursor component, which can't be had here. Only the members the
' program calls: it draws the dragged label's text into a bitmap and makes a cursor of it.
Namespace Global.gCursorLib

    Public Class TextShadower
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Blur As Single
        Public Property Font As Font = SystemFonts.DefaultFont
        Public Property Offset As PointF
        Public Property Padding As Padding
        Public Property ShadowColor As Color = Color.Black
        Public Property ShadowTransp As Integer
        Public Property Text As String = ""
        Public Property TextColor As Color = Color.Black

        Public Sub OffsetXY(ByVal xy As Single)
            Offset = New PointF(xy, xy)
        End Sub
    End Class

    Public Class gCursor
        Inherits System.ComponentModel.Component

        Public Enum eEffect
            Hide
            gDragDrop
            gBlank
        End Enum
        Public Enum eScrolling
            NoScroll
            Scroll
        End Enum
        Public Enum eTextAutoFit
            Disable
            Width
            Height
        End Enum
        Public Enum eTextFade
            None
            Linear
        End Enum
        Public Enum eType
            NotSet
            Picture
            Text
            Both
        End Enum

        Private mCursor As Cursor

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property gBlackBitBack As Boolean
        Public Property gBoxShadow As Boolean
        Public Property gCursorImage As Bitmap
        Public Property gEffect As eEffect
        Public Property gFont As Font = SystemFonts.DefaultFont
        Public Property gHotSpot As ContentAlignment
        Public Property gIBTransp As Integer
        Public Property gImage As Image
        Public Property gImageBorderColor As Color
        Public Property gImageBox As Size
        Public Property gImageBoxColor As Color
        Public Property gITransp As Integer
        Public Property gScrolling As eScrolling
        Public Property gShowImageBox As Boolean
        Public Property gShowTextBox As Boolean
        Public Property gTBTransp As Integer
        Public Property gText As String = ""
        Public Property gTextAlignment As ContentAlignment
        Public Property gTextAutoFit As eTextAutoFit
        Public Property gTextBorderColor As Color
        Public Property gTextBox As Size = New Size(100, 30)
        Public Property gTextBoxColor As Color = Color.White
        Public Property gTextColor As Color = Color.Black
        Public Property gTextFade As eTextFade
        Public Property gTextMultiline As Boolean
        Public Property gTextShadow As Boolean
        Public Property gTextShadowColor As Color
        Public Property gTextShadower As New TextShadower
        Public Property gTTransp As Integer
        Public Property gType As eType

        ''' <summary>The cursor for the current effect: the drawn text while a drop is allowed.</summary>
        Public ReadOnly Property gCursor As Cursor
            Get
                If gEffect = eEffect.gDragDrop AndAlso mCursor IsNot Nothing Then Return mCursor
                If gEffect = eEffect.gBlank Then Return Cursors.No
                Return Cursors.Default
            End Get
        End Property

        ''' <summary>Draws gText in gFont on a gTextBoxColor box and makes the drag cursor from it.</summary>
        Public Sub MakeCursor(ByVal blnShowBox As Boolean)
            Dim sz As Size = TextRenderer.MeasureText(gText, gFont)
            Dim bmp As New Bitmap(Math.Max(sz.Width, 1) + 4, Math.Max(sz.Height, 1) + 4)
            Using g As Graphics = Graphics.FromImage(bmp)
                If blnShowBox Then
                    g.Clear(gTextBoxColor)
                    g.DrawRectangle(New Pen(gTextBorderColor), 0, 0, bmp.Width - 1, bmp.Height - 1)
                End If
                TextRenderer.DrawText(g, gText, gFont, New Point(2, 2), gTextColor)
            End Using
            gCursorImage = bmp
            Try
                mCursor = New Cursor(bmp.GetHicon())
            Catch ex As Exception
                mCursor = Cursors.Hand
            End Try
        End Sub
    End Class
End Namespace
