' Declares the state and designer-created controls of the main Windows Forms window. Shared
' fields, including a dictionary read from path & dicfile and split into lines, are set up once
' when the type is first used, so a missing file fails there rather than in any event handler.
' Instance fields, including paths built from path and a ListView taken from Form2, are set just
' before the constructor calls InitializeComponent. Dispose releases the designer's components
' before the base form.
Imports System.IO
Imports System.IO.File
Imports System.IO.StreamReader


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so every Form1 instance reads and writes the same flag.
    ''' </summary>
    Public Shared go As Boolean = True
    Public Shared gocust As Boolean = True

    ''' <summary>
    ''' A RichTextBox created with each form instance, separate from the designer-declared
    ''' RichTextBox2.
    ''' </summary>
    Dim t3 As New RichTextBox
    Dim poradievety As Integer = 0

    ''' <summary>
    ''' Built from path when the form is constructed, so path must already be set by then.
    ''' </summary>
    Dim placespath As String = path & "/DIC/UNI/PLACES.TXT"
    Dim namespath As String = path & "/DIC/UNI/NAMES.TXT"

    ''' <summary>
    ''' Shared counter starting at 0, shared by all instances.
    ''' </summary>
    Public Shared l As Integer = 0

    ''' <summary>
    ''' Read once at type initialization, from the sk_SK.dic file under path, and not refreshed
    ''' afterward.
    ''' </summary>
    Public Shared dsakSKDIC As DateTime = My.Computer.FileSystem.GetFileInfo(path & "/DIC/SK/sk_SK.dic").CreationTime
    ''' <summary>
    ''' Captured once, when the type is first used, not when each form opens.
    ''' </summary>
    Public Shared st As DateTime = My.Computer.Clock().LocalTime 'Returns the local date and time.
    Dim bari As Long = 0

    Dim dicnameslist As New List(Of String)
    Dim dicplacelist As New List(Of String)

    Dim replist As New List(Of String)

    ''' <summary>
    ''' Splitting on vbLf only leaves a trailing vbCr on each entry of a CRLF file. A final newline
    ''' adds one empty last element.
    ''' </summary>
    Public Shared dic() As String = My.Computer.FileSystem.ReadAllText(path & dicfile, System.Text.Encoding.UTF8).Split(vbLf)

    Dim CurrentPage As Integer
    Dim richfocusint As Integer = 1

    ''' <summary>
    ''' Holds Form2's default-instance ListView as it is when this form is constructed.
    ''' </summary>
    Dim lv As ListView = Form2.ListView1
    Dim abet As Integer = 0

    ''' <summary>
    ''' vbNewLine is CR followed by LF, so it overlaps the separate vbCr and vbLf entries.
    ''' </summary>
    Dim koniecvety() As String = {".", "?", "!", vbCr, vbNewLine, vbLf}
    ''' <summary>
    ''' Chr(147) is kept as written; its character depends on the system code page.
    ''' </summary>
    Dim oddelovace() As String = {",", "„", """", Chr(147), "/", "\", ":", ")", "("}

    Dim čiarkaaddedsumaint As Integer = 0
    Dim čiarkasuggestedsumaint As Integer = 0

    Dim vetaint As Integer = 0
    Dim uvaddendclause As Boolean = False

    Dim novyodsek As Boolean = False
    Dim novyodsekreset As Boolean = False

    Dim newvetastr As String = String.Empty
    Dim početviet As Integer = 0

    ''' <summary>
    ''' Starts empty; nothing in this file adds entries.
    ''' </summary>
    Dim RANKSUM As New List(Of Integer)

    Dim t1width, t1height As Integer
    ''' <summary>
    ''' Fixed base size, 978 by 635.
    ''' </summary>
    Dim meappwidth As Integer = 978
    Dim meappheight As Integer = 635
    ''' <summary>
    ''' Both factors start at 1, so multiplying a size by them leaves it unchanged until they are
    ''' reassigned.
    ''' </summary>
    Dim faktorw As Double = 1
    Dim faktorh As Double = 1

    ''' <summary>
    ''' Instance field initializers above have already run when InitializeComponent is called here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the components throws.
        Try
            ' When disposing is False, the components container is left alone and only the base
            ' class cleans up.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers to these controls, which InitializeComponent
    ''' creates and assigns.
    ''' </summary>
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Tn1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents slovníkyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OdstrániťČiarkyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Typed as a separator despite its button-style name.
    ''' </summary>
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents up As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZobraziťSlovnéDruhyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tn2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputTwinwodsFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NadstaveniaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Two timers. Their intervals and Enabled state come from the designer setup.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents WordWordToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordwordToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWordToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Addmissingquotemarks10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddMissingCommaBeforeTheQuotes11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
