' Declares part of a Windows Forms form class: the designer's component container, menu items,
' picture boxes, a text box and a set of private and shared fields for the form's state. Its only
' behaviour here is Dispose, which releases the component container and then the base form.
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Data.SqlClient
Imports System.Management
Imports System.Threading
Imports System.Drawing.Color
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Web.Mail
Imports System.Net.Mail
Imports System.Security.cryptography.x509certificates
Imports System.IO.TextReader
Imports System.Net.Security
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports gCursorLib
Imports gCursorLib.gCursor
Imports System.Resources
Imports System.Threading.Thread
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created by the designer for components that need disposal; Dispose releases it only on an
    ''' explicit dispose call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public mintCurQuesInd As Short
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnutogglescreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnufullscreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pictogglecolor As System.Windows.Forms.PictureBox
    Friend WithEvents picfullscreen As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Short, like mintCurQuesInd, so a question index kept here cannot exceed 32767.
    ''' </summary>
    Private mintPrevQuesInd As Short
    Private strQuestType As String
    Private intansopt As Integer
    Private mblnExhClk As Boolean
    Private mblnRevClk As Boolean
    Private mblnsimclk As Boolean
    Private mblnFlashClk As Boolean
    Private mblnnotesclk As Boolean
    ''' <summary>
    ''' Exam time is kept in three separate Short fields for hours, minutes and seconds.
    ''' </summary>
    Private mintExamHrs As Short
    Private mintExamMins As Short
    Private mintExamSec As Short
    Private intfontsize As Integer
    Private intprevfontsize As Integer
    Private blnprevdisabled As Boolean
    Private nooftestqus As Integer
    Friend scsubqid As Integer
    Friend subqtype As String
    Private scsubqname As String
    Public mblnFromShAns As Boolean
    Private simqname As String
    Friend simsubqid As Integer
    Friend simsubqtyp As String
    Private simsubqname As String
    Private noofsimqus As Integer
    Private expconf As String
    Private inttotrevqus As Integer
    Private mintrevquessno As Integer
    ''' <summary>
    ''' These match the Win32 WM_SIZE message number and the codes it carries for restored,
    ''' minimized and maximized windows.
    ''' </summary>
    Private Const SIZE_RESTORED As Integer = 0
    Private Const WM_SIZE As Integer = 5
    Private Const SIZE_MINIMIZED As Integer = 1
    Private Const SIZE_MAXIMIZED As Integer = 2
    Private Source As System.Windows.Forms.Control
    Private mxquswt As Integer
    Private mxqusht As Integer
    Private mxanswt As Integer
    Private mxansht As Integer
    ''' <summary>
    ''' Declared without bounds, so both arrays stay Nothing until sized.
    ''' </summary>
    Private dragarrayname() As String
    Private dragarray() As String
    Private strexhibitpath As String
    Private strhtmlpath As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' AndAlso short-circuits, so a Nothing container is never touched; when disposing is
            ' False, as on a finalizer call, managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
