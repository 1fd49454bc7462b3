Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SqlClient
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' The designer generates this constructor. Designer edits can overwrite it, so put start-up
	''' logic elsewhere.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Only an explicit Dispose call releases the container's components. The finalizer path
		' skips them, because they may already be finalized.
		If Disposing Then
			' The designer creates components only when the form holds a component that needs it,
			' so this can be Nothing.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs on both paths so the base form always frees its window handle.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents EndYearList As System.Windows.Forms.ComboBox
	Public WithEvents BeginYearList As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents AWASButton As System.Windows.Forms.Button
	Public WithEvents STMReportButton As System.Windows.Forms.Button
	Public WithEvents TabularDataButton As System.Windows.Forms.Button
	Public WithEvents GraphButton As System.Windows.Forms.Button
	Public WithEvents SummaryButton As System.Windows.Forms.Button
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents StructureListComboBox As System.Windows.Forms.ComboBox
	Public WithEvents FieldListComboBox As System.Windows.Forms.ComboBox
	Public WithEvents AddRecordCommandButton As System.Windows.Forms.Button
	Public WithEvents DeleteRecordCommandButton As System.Windows.Forms.Button
	Public WithEvents DeleteAllRecordsCommandButton As System.Windows.Forms.Button
	''' <summary>
	''' This is an ActiveX wrapper, so the MSHFlexGrid control must be registered on the machine or
	''' the form fails to load.
	''' </summary>
	Public WithEvents DataViewOptionsFlexGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents BrowseCommandButton As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CloseFormButton As System.Windows.Forms.Button
	Public WithEvents RecordNumberBox As System.Windows.Forms.TextBox
	Public WithEvents ReadDataFileHeaderRecordProgressBar As System.Windows.Forms.ProgressBar
	''' <summary>
	''' Declared without WithEvents, so no Handles clause can attach to these dialogs.
	''' </summary>
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog2Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog2Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents StatusBarLabel As System.Windows.Forms.Label
	Public WithEvents RecordNumberLabel As System.Windows.Forms.Label
	Public WithEvents Open As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Save As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Exit_Renamed As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _File_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Graph As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Summary As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Tabular As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AWASImport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents View As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Help As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents CCRReportButton As System.Windows.Forms.Button
#End Region

  '** description
  '* modDeclares.frmWBSum_New

  '** constants

  'Limit data view records to a maximum of 80+3 (start/end year + first)
  Const cnstMaxNumStrVar As Integer = 10 'the maximum number of STRUCTURE variables
  ''' <summary>
  ''' VB array bounds are upper indices, so the TS arrays below hold indices 0 to 100, which is 101
  ''' slots.
  ''' </summary>
  Const cnstMaxNumTSVar As Integer = 100 'the maximum number of TS variables

  'maximum number of DataViewGrid records
  Const cnstMaxNumDVGRec As Integer = 80

  '** strings

  'strings to denote look for the PI or STRHFRST fields
  Dim FoundPumpingField As Boolean
  Dim PumpingFieldIndex As Short

  Dim FoundUnusedField As Boolean
  Dim UnusedFieldIndex As Short

  'CCRReport
  Dim SWReturnPercentage As Single

  'record counters
  '-----------------------
  Dim NumStr As Integer 'the number of records on the STRVAR file
  Dim NumTS As Integer 'the number of records on the STRHEAD file
  Dim NumTSA As Integer 'the number of time series on the GiaData TS file
  ''' <summary>
  ''' Any TS variable index above cnstMaxNumTSVar throws IndexOutOfRangeException on the TS arrays.
  ''' </summary>
  Dim NumTSVar As Integer  'the number of TS variables on the GiaData TS file
  ''' <summary>
  ''' The STR arrays are declared with bound cnstMaxNumStrVar (10), so indices 0 to 10 are valid and
  ''' 11 or more throws.
  ''' </summary>
  Dim NumStrVar As Integer  'the number of STR variables on the GiaData STRVAR file

  'record pointers
  '------------------------
  Dim iStrIDField As Short
  Dim iStrNameField As Short
  Dim iYearField As Short
  Dim iStructureIndexField As Short

  'begin and end year of time series data
  Dim iBeginYear As Short
  ''' <summary>
  ''' Short holds up to 32767, which covers any calendar year.
  ''' </summary>
  Dim iEndYear As Short
  Dim iBeginYearOld As Short
  Dim iEndYearOld As Short

  'pointers
  '------------------------------
  Dim LastRow As Short
  Dim LastCol As Short

  Dim iBeginTSIndex As Integer
  Dim iEndTSIndex As Integer
  Dim iStrIndex As Short
  Dim iColIndex As Short
  ''' <summary>
  ''' A Byte holds only 0 to 255. Assigning outside that range raises OverflowException.
  ''' </summary>
  Dim byteValue As Byte

  '------------------------------------------
  ' arrays containing STRUCTURE information
  '------------------------------------------
  Dim StrVarType((cnstMaxNumStrVar)) As String 'the variable type for the header variables
  ''' <summary>
  ''' This array and its siblings share one bound, so a single index addresses the same header
  ''' variable in each.
  ''' </summary>
  Dim StrVarLen((cnstMaxNumStrVar)) As Integer 'the length of the header variables
  Dim StrVarName((cnstMaxNumStrVar)) As String 'the names of the header variables
  Dim StrVarInReport((cnstMaxNumStrVar)) As Integer 'a switch to include/exclude a variable in the tabular report
  'the header for the variables in the tabular report
  Dim StrVarReportHeader((cnstMaxNumStrVar)) As String 'in the tabular report
  '1,2: (field# dimension, structure # dimension)
  Dim varStructureData(1, 1) As Object

  '------------------------------------------
  ' arrays containing TS information
  '------------------------------------------
  Dim TSVarType((cnstMaxNumTSVar)) As String 'the variable type for the header variables
  Dim TSVarLen((cnstMaxNumTSVar)) As Integer 'the length of the header variables
  Dim TSVarName((cnstMaxNumTSVar)) As String 'the names of the header variables
  Dim TSVarInReport((cnstMaxNumTSVar)) As Integer 'a switch to include/exclude a variable in the tabular report
  Dim TSVarUnits((cnstMaxNumTSVar)) As String 'the units for the header variables
  '1,2,3: (field# dimension, structure# dimension, year# dimension)
  Dim varTSData(1, 1, 1) As Object

  '------------------------------
  ' arrays for tabular reporting
  '------------------------------
  'record counter
  '1,2: (field# dimension, structure# dimension)
  Dim iStrIndexPointer(1) As Integer

  '3D array (first two dimensions are listing structureID and year. Third dimension is the record index):
  '1: year
  '2: structure index
  '3: field index
  Dim varTSDataToDisplay(1, 1, 1) As Object

  '2D arrays
  '1: field index
  '2: structure index
  Dim cStrIDToDisplay(1, 1) As String
  Dim cStrNameToDisplay(1, 1) As String
  Dim cFieldNameToDisplay(1, 1) As String
  Dim NumTSToDisplay As Integer
  Dim bNonNumericField As Boolean


  'number of STR TS Fld records to display for ALL selected stations
  Dim NumStrToDisplay(cnstMaxNumDVGRec) As Short

  ''' <summary>
  ''' Bound is cnstMaxNumDVGRec (80), so there are 81 slots, 0 to 80.
  ''' </summary>
  Dim cFldNameList(cnstMaxNumDVGRec) As String
  Dim cStrNameList(cnstMaxNumDVGRec) As String
  ''' <summary>
  ''' These totals are Short (max 32767). That is ample while list sizes stay near cnstMaxNumDVGRec.
  ''' </summary>
  Dim NumStrFldFileTuplesToDisplayTotal As Short
  Dim NumFieldsToDisplayTotal As Short
  Dim NumStructuresToDisplayTotal As Short
  Dim UserSelected As Boolean
  Dim DirtyFlag As Boolean
  Dim bShrinkYearList As Boolean
  Dim NoData As Boolean

  '------------------------------
  ' arrays for field selection
  '------------------------------
  Dim FieldListCount As Short
  ''' <summary>
  ''' Declared with the same bound as FieldListTSVarName, so one index can address both lists.
  ''' </summary>
  Dim FieldListTSVarIndex(cnstMaxNumDVGRec) As Short
  Dim FieldListTSVarName(cnstMaxNumDVGRec) As String

  '------------------------------
  ' constants
  '------------------------------

  '------------------------------------
  ' maximum number of structures to
  ' pass to the different report options
  ' based on having a space for
  ' perhaps all all-structure options (comparison)
  ' plus a space for dummies (0,1,2)
  '------------------------------------
  Const MaxNumStrGraph As Integer = 100
  ''' <summary>
  ''' All three report limits equal 100, so each can be changed without affecting the others.
  ''' </summary>
  Const MaxNumStrTabular As Integer = 100
  Const MaxNumStrSummary As Integer = 100
  Const MaxNumStrAWAS As Integer = 100 'for use with the water budget P-ET-R-Q export feature

  '------------------------------------
  ' maximum number of structures to
  ' graph along with an accounting
  ' of how many fields among those
  ' structures will not be graphed due
  ' to the order of variables
  '------------------------------------
  ''' <summary>
  ''' The STM report takes up to 1000 structures but only one field.
  ''' </summary>
  Const MaxNumFldSTMReport As Integer = 1

  '------------------------------------
  ' maximum number of structures and fields
  ' allows if viewing the ccr report
  '------------------------------------
  Const MaxNumStrCCRReport As Integer = 1
  ''' <summary>
  ''' The CCR report is the reverse of the STM limits: one structure with up to 100 fields.
  ''' </summary>
  Const MaxNumFldCCRReport As Integer = 100

  '------------------------------------
  'define max # records for the grid
  '------------------------------------


  '------------------------------
  ' STRING TYPE CONSTANTS
  '------------------------------
  '
  Const ciStrVarTypeLength As Integer = 1
  ''' <summary>
  ''' The fixed widths below set how many characters each header item takes. Changing one shifts
  ''' every following item in a fixed-width record.
  ''' </summary>
  Const ciStrVarNameLength As Integer = 24

  '
  '------------------------------
  Const ciTSVarTypeLength As Integer = 1
  Const ciTSVarNameLength As Integer = 24
  ''' <summary>
  ''' Units get 10 characters, while names get 24.
  ''' </summary>
  Const ciTSVarUnitsLength As Integer = 10

End Class
