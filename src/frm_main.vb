' Declares the main Windows Forms window as a partial class. It holds control fields, a components
' container and private state for printing, for buffering serial input and for the data file and
' folder paths. The constructor runs InitializeComponent. Dispose releases the components
' container and then runs the base Form cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_main
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is Nothing until something assigns a control to it. Any Handles clause
    ''' bound to the field is rewired automatically whenever a different control is assigned, so
    ''' these fields should only be replaced by assignment and never shadowed.
    ''' </summary>
    Friend WithEvents txtDataFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents labAnzTreffer As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents tmrZeilenvorschub As System.Windows.Forms.Timer
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents grpExpert As System.Windows.Forms.GroupBox
    Friend WithEvents txtDEBUG As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnCopyStatistik As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents labSeriellportNotChangeableInfo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnClearIncomingData As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the neighbouring fields, this one is not a System.Windows.Forms control; it is a list
    ''' bar control from the stundata.vbAccelerator.Controls.ListBar namespace.
    ''' </summary>
    Friend WithEvents ButtonListBar1 As stundata.vbAccelerator.Controls.ListBar.ButtonListBar
    Friend WithEvents DatenempfangStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WiederherstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labErrorInLines As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbLangSel As System.Windows.Forms.ComboBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents grpOpt_Connection As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents grpOpt_Protocols As System.Windows.Forms.GroupBox
    Friend WithEvents grpOpt_App As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These four style objects come from the iGridLib library and are paired per column: a cell
    ''' style and a column header style for column 0, and another pair for column 1.
    ''' </summary>
    Friend WithEvents IGrid2Col0CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2Col0ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2Col1CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2Col1ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents grpOpt_language As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents labHelpText As System.Windows.Forms.Label
    Friend WithEvents labHelpLinkURL As System.Windows.Forms.LinkLabel
    Friend WithEvents labHelpLinkTitle As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents labTranslatedBy As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnShowHelp As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Together with the four fonts and actPrintLine, this is the print state kept between calls,
    ''' so it keeps its values from one page to the next.
    ''' </summary>
    Private printingPage As Integer   ' page being printed, from 0
    Private font1 As Font   ' used Fonts while printing
    Private font2 As Font
    Private font3 As Font
    Private font4 As Font

    ' --------------------------------------------
    Private inBuf As String                     ' Eingangsbuffer
    ' --------------------------------------------

    Private hideForm As Boolean = True          ' versteckt die Form zu Beginn
    ''' <summary>
    ''' Starting as an empty string rather than Nothing lets members such as Length or IndexOf be
    ''' called safely before any character has arrived. inBuf has no initializer, so it stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Private inputBuffer As String = ""          ' Eingabebuffer für serielle Zeichen
    Private stickSuchMode As String = ""
    Private fileSpec_input As String            ' Eingabedatei für die Daten, StickDaten.dat
    Private fileSpec_view As String             ' Anzeigedatei, muss nur ins ausgabefenster geschreiben werden
    Private dataFolder As String                ' Hauptverzeichniss für das Programm

    Private actPrintLine As Integer = 0
    Private Const rand As Integer = 50

    ''' <summary>
    ''' Code added to this constructor should come after InitializeComponent, so that it runs once
    ''' that call has set up the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class cleanup still runs even if disposing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose, when disposing is True; on the
            ' finalizer path they are skipped. The Nothing check covers a form that never had a
            ' components container assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form Dispose does the window's own cleanup, which includes disposing the
            ' controls in its Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
