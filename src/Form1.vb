' Declares the controls and form-level state of the main Windows Form; the designer-generated part
' of the partial class creates and lays out the controls. The controls are grouped by name prefix
' into option sets for block listing, block replacement, inserting all blocks, XData listing, plot
' offsets, page-setup import, barcodes and text find/replace. Form-level fields hold helper
' objects for settings, Excel, zipping, batch runs, late-bound database access and
' grid-to-spreadsheet export. Every control and three of the helpers are declared WithEvents, so
' any method of Form1 can subscribe to their events with a Handles clause.
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports ZXing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Friend WithEvents, so other code in the assembly can reach these controls, and
    ''' assigning a new instance to a field moves any Handles-clause subscriptions to that instance.
    ''' </summary>
    Friend WithEvents chkListBlockReferences_DetectEmptyBlockReferences As System.Windows.Forms.CheckBox
    Friend WithEvents chkListBlockReferences_ListAttributes As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReplaceBlocks_SourceDrawing As System.Windows.Forms.Button
    ''' <summary>
    ''' Being a TextBox, this holds a path as plain text; nothing here checks that the file exists,
    ''' so code that reads it has to.
    ''' </summary>
    Friend WithEvents txtReplaceBlocks_SourceDrawing As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtReplaceBlocks_TargetDrawing As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These two radio buttons are declared as a pair of alternatives, but whether they exclude
    ''' each other depends on their sharing one container, which is set where the controls are laid
    ''' out.
    ''' </summary>
    Friend WithEvents radReplaceBlocks_PreserveExistingAttValues As System.Windows.Forms.RadioButton
    Friend WithEvents radReplaceBlocks_EmptyAttributesValues As System.Windows.Forms.RadioButton
    Friend WithEvents chkReplaceBlocks_PreserveDynamicPropValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkReplaceBlocks_DeleteMatchedDefinitions As System.Windows.Forms.CheckBox
    Friend WithEvents chkReplaceBlocks_DeleteMatchedReferences As System.Windows.Forms.CheckBox
    Friend WithEvents txtReplaceBlocks_Suffix As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents chkReplaceBlocks_ModelSpace As System.Windows.Forms.CheckBox
    Friend WithEvents chkReplaceBlocks_AllPaperSpaces As System.Windows.Forms.CheckBox
    Friend WithEvents chkInsertAllBlocks_SkipStarBlocks As System.Windows.Forms.CheckBox
    Friend WithEvents chkInsertAllBlocks_InsertTextWithBlockNames As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Offsets and heights on the insert-blocks options are typed as text, so whoever reads them
    ''' must parse the Text string into a number and deal with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtInsertAllBlocks_OffsetBetweenBlocks As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInsertAllBlocks_OffsetBetweenDynamicBlocksStates As System.Windows.Forms.TextBox
    Friend WithEvents chkInsertAllBlocks_InsertDynStatesNames As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkInsertAllBlocks_InsertDynamicBlocksInAllTheirStates As System.Windows.Forms.CheckBox
    Friend WithEvents txtInsertAllBlocks_OffsetBetweenBlocksAndBlocksNames As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtListXData_ApplicationName As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents grpPlotOffset As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    ''' <summary>
    ''' The X and Y plot offsets are strings as well and need the same parsing before use.
    ''' </summary>
    Friend WithEvents txtPlotOffset_Y As System.Windows.Forms.TextBox
    Friend WithEvents txtPlotOffset_X As System.Windows.Forms.TextBox
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' Types from the Base namespace rather than System.Windows.Forms; the designer part of the
    ''' partial class constructs these like the standard controls.
    ''' </summary>
    Friend WithEvents UserDGV1_ImportPageSetup As Base.UserDGV
    Friend WithEvents LogButton1 As Base.LogButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btnImport_Page_Setup__List_Page_Setups As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtInsertAllBlocks_Height_BlockState As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtInsertAllBlocks_Height_BlockName As System.Windows.Forms.TextBox
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' The barcode options are a type chooser, a text box for the text to encode, a picture box for
    ''' the output and an error label; ZXing, imported above, is a barcode encoding and decoding
    ''' library.
    ''' </summary>
    Friend WithEvents cboBarCodes_Type As System.Windows.Forms.ComboBox
    Friend WithEvents BarCodes_CopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtBarCodes_Text_to_encode As System.Windows.Forms.TextBox
    Friend WithEvents picBarCodes As System.Windows.Forms.PictureBox
    Friend WithEvents lblBarCodes_Error As System.Windows.Forms.Label
    Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents txtReplace_Text__Note As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents radReplace_Text__Preview As System.Windows.Forms.RadioButton
    Friend WithEvents radReplace_Text__Replace As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents chkCaseSensitive As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAttributesPaperSpace As System.Windows.Forms.CheckBox
    Friend WithEvents chkTextModelSpace As System.Windows.Forms.CheckBox
    Friend WithEvents chkAttributesModelSpace As System.Windows.Forms.CheckBox
    Friend WithEvents chkTextPaperSpace As System.Windows.Forms.CheckBox
    Friend WithEvents chkTextBlockDefinitions As System.Windows.Forms.CheckBox
    Friend WithEvents grpReplace_Text__1Pair As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One find/replace pair is typed into these two boxes, while the multiple-pairs group below
    ''' names a source Excel file instead.
    ''' </summary>
    Friend WithEvents txtReplaceText As System.Windows.Forms.TextBox
    Friend WithEvents txtFindText As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents grpReplace_Text__Multiple_Pairs As System.Windows.Forms.GroupBox
    Friend WithEvents btnReplace_Text__Select_Source_ExcelFile As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtReplace_Text__Select_Source_ExcelFile As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' Sheet number, start row and column values are plain text and have to be parsed before they
    ''' can index a worksheet.
    ''' </summary>
    Friend WithEvents txtReplace_Text__SheetNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtReplace_Text__ReplaceTextColumn As System.Windows.Forms.TextBox
    Friend WithEvents txtReplace_Text__StartAtRow As System.Windows.Forms.TextBox
    Friend WithEvents txtReplace_Text__FindTextColumn As System.Windows.Forms.TextBox
    Friend WithEvents radReplace_Text__Multiple_Pairs As System.Windows.Forms.RadioButton
    Friend WithEvents radReplace_Text__1Pair As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These buttons, like every WithEvents control, raise Click only to methods that declare a
    ''' Handles clause for them or that AddHandler subscribes.
    ''' </summary>
    Friend WithEvents btnReplace_Text__NoneSelect As System.Windows.Forms.Button
    Friend WithEvents btnReplace_Text__Select As System.Windows.Forms.Button

    ''' <summary>
    ''' A Const is implicitly Shared and fixed when compiled, so this value is the same for every
    ''' instance and cannot change while the program runs.
    ''' </summary>
    Const m_iYearVersion As Integer = 2009
    ''' <summary>
    ''' Class-level Dim fields default to Private, so these are reachable only from code inside
    ''' Form1, including its other partial parts.
    ''' </summary>
    Dim m_cMainFormSettings As Base.clsMainFormSettings            '#Added 20130114
    Dim m_cExcel As Base.clsExcel
    ''' <summary>
    ''' WithEvents on a non-control field lets Form1 handle events raised by the zip helper; setting
    ''' the field to Nothing detaches those handlers.
    ''' </summary>
    Dim WithEvents m_cIonicZip As clsIonicZip
    ''' <summary>
    ''' The batch helper is also declared WithEvents, so its events reach Form1 methods that declare
    ''' Handles clauses for them.
    ''' </summary>
    Dim WithEvents m_cBatch As clsBatch
    ''' <summary>
    ''' Declared without WithEvents, so any events this object raises are not connected through
    ''' Handles clauses.
    ''' </summary>
    Dim m_oDBX As clsObjectDBXLateBind
    ''' <summary>
    ''' Reference-type fields start as Nothing, so this table and the helpers above must be assigned
    ''' before members are used on them.
    ''' </summary>
    Dim m_dtMediaName As DataTable
    ''' <summary>
    ''' An Integer field starts at zero until code assigns it.
    ''' </summary>
    Dim m_iBackgroundPlotVar As Integer

    ''' <summary>
    ''' An array field declared without bounds is Nothing until assigned or ReDim-ed, so code must
    ''' not read Length or index it before then.
    ''' </summary>
    Dim m_sAllFileNames() As String
    ''' <summary>
    ''' This array also starts as Nothing and needs the same check before it is read.
    ''' </summary>
    Dim sValuesReadFromExcel() As String
    ''' <summary>
    ''' Events of the grid-to-spreadsheet exporter reach Form1 through this WithEvents field, so
    ''' replacing the instance moves the subscriptions with it.
    ''' </summary>
    Dim WithEvents m_cDGV_to_XLS As clsDGV_to_XLS

End Class
