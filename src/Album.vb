' Declares the controls and state fields of a Windows Forms window that shows numbered picture
' slots, text fields, timers, printing and file dialogs, and a toolbar with a status bar. Every
' control field is Friend WithEvents, so a handler with a Handles clause binds to whatever control
' the field holds, and assigning a new control moves those handlers to it. Nothing is assigned
' here, so each control field is Nothing and each value field holds its type's default until other
' code sets it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Album
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls of one slot share a numeric suffix, e.g. Panel3, PictureBox3, openImage3, bPlus3,
    ''' zoom3 and bMinus3; slot 4 has only bPlus4, openImage4 and PictureBox4 here.
    ''' </summary>
    Friend WithEvents bPlus4 As System.Windows.Forms.Label
    Friend WithEvents openImage4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents bMinus3 As System.Windows.Forms.Label
    Friend WithEvents zoom3 As System.Windows.Forms.Label
    Friend WithEvents bPlus3 As System.Windows.Forms.Label
    Friend WithEvents openImage3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bMinus2 As System.Windows.Forms.Label
    Friend WithEvents zoom2 As System.Windows.Forms.Label
    Friend WithEvents bPlus2 As System.Windows.Forms.Label
    Friend WithEvents openImage2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update controls
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Fields are listed from 10 down to 1; this declaration order does not set tab or layout
    ''' order.
    ''' </summary>
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Timer8 As System.Windows.Forms.Timer
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents Timer10 As System.Windows.Forms.Timer
    Friend WithEvents TimerListPanel As System.Windows.Forms.Timer
    ''' <summary>
    ''' OpenFileDialog1 and PrintDialog1 are modal when shown with ShowDialog, so code after that
    ''' call runs only once the user closes the dialog.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pageScroller As System.Windows.Forms.Panel
    Friend WithEvents pageLabel As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents bkgPanel As System.Windows.Forms.Panel
    Friend WithEvents bkgMode As System.Windows.Forms.ComboBox
    Friend WithEvents toolbar As System.Windows.Forms.Panel
    Friend WithEvents bPrintP As System.Windows.Forms.Button
    Friend WithEvents bPrint As System.Windows.Forms.Button
    Friend WithEvents bBkg As System.Windows.Forms.Button
    Friend WithEvents bkgModeLabel As System.Windows.Forms.Label
    Friend WithEvents bUpdate As System.Windows.Forms.Button
    Friend WithEvents bSaveAs As System.Windows.Forms.Button
    Friend WithEvents LabelBackIma As System.Windows.Forms.Label

    ''' <summary>
    ''' Array is untyped, so reads of codes need casts and it holds Nothing until assigned; regok
    ''' starts at 0 and rancd at Nothing.
    ''' </summary>
    Public codes As Array
    Public rancd As String
    Public regok As Integer

    ''' <summary>
    ''' printUnitsPerMm is hundredths of an inch (print units) per millimetre; pixelsPerMm is screen
    ''' pixels per millimetre, 2 until a template sets it.
    ''' </summary>
    Dim printUnitsPerMm As Decimal = 100 / 25.4D, pixelsPerMm As Decimal = 2
    ''' <summary>
    ''' tempind and next_thumb_top start at 0, and pic and thumbMask start as Nothing, so any use
    ''' before assignment must allow for these values.
    ''' </summary>
    Dim tempind As Integer
    Dim pic As Bitmap
    Dim thumbMask As Bitmap
    Dim next_thumb_top As Integer
    ''' <summary>
    ''' All four start at 0, so until they are set, any offset worked out from them is measured from
    ''' the origin.
    ''' </summary>
    Dim dragStartX, dragStartY As Integer
    Dim dragStartLeft, dragStartTop As Integer

    ''' <summary>
    ''' These three Array fields are Nothing until assigned, so indexing them earlier throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim fittedWidths, fittedHeights, mycolors As Array

End Class
