' Declares this form's header, tab pages and option controls as public WithEvents fields, so
' handlers in the partial class can bind to them with Handles clauses; nothing here creates,
' places or initialises them, and Option Strict Off allows late binding and implicit narrowing in
' this file.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77RelatorioGeral
	Inherits VB6Form

    Public WithEvents fraCabecalho As VB6Frame
    Public WithEvents Label9 As VB6Label
    Public WithEvents Label5 As VB6Label
    Public WithEvents Label4 As VB6Label
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label8 As VB6Label
    Public WithEvents Label3 As VB6Label
	''' <summary>
	''' The SSTab1_TabPage fields are plain WinForms TabPage objects, while the other controls use
	''' VBLibrary's VB6 wrapper types.
	''' </summary>
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents fraDtAdm As VB6Frame
    Public WithEvents mskDtAdmI As VB6MaskEdBox
    Public WithEvents mskDtAdmF As VB6MaskEdBox
    Public WithEvents Label1 As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents fraOptRel As VB6Frame
    Public WithEvents Label6 As VB6Label
    Public WithEvents Label7 As VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
End Class
