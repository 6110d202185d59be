Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports ChemSepConstants

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
	ProgId("VALDETOR380.Chrom_CCCSep"), _
	ToolboxBitmap(GetType(Chrom_CCCSep), "Chrom_CCCSep.ToolboxBitmap")> _
Partial Public Class Chrom_CCCSep
	Inherits UserControlBase

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraGridPort As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridRepComp As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridRepTotal As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSourceRepTotal As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSourceRepComp As Infragistics.Win.UltraWinDataSource.UltraDataSource
#End Region

#Region "Chrom_CCCSep Module (Configure Chromatography Separator)"
	'*******************************************************************
	'Chrom_CCCSep.VB
	'
	'This module collects the user specified configuration
	'information and places it in the Blocks collection within
	'the BlockInfo member of the local ITabGeneral.
	'
	'Creation Date: 10 April 2000
	'
	'The Configure Chromatography separator program is to be used as
	'a template for the development of unit operations with the
	'accumulation terms added. "Chrom" type modules need to be
	'configured using the same procedure except that the variable
	'modules are not selected and many of the fields are unables
	'This module is meant to be a complete model for analytical
	'configure windows and replaces chrom_config a true test model of
	'what the simulation kernel needs.
	'
	'*******************************************************************

	'****************************************************
	'Declarations
	'****************************************************
	Private BlockInfo As Blocks				'To store info about the streams and STrings		 

	'This defines the name of the input and output ports on the variable module
	'This defines the boundaries between streams which have been tied together
	Private Const sIn As String = "In"
	Private Const sOut As String = "Out"
	Private Const sUnCon As String = "Unconnected"
	Private Const sSep As String = " - "

	'this part depends on the amount of ports on the product object, we essentially have to 
	'create a mapping table here which associates the ports on the physical object with the 
	'simulation equations. ********** ACTION ************
	Private Const sIniIn As String = "Initial_Inlet_Port"
	''' <summary>
	''' These four names are text keys. Their spelling has to match wherever the same keys are read
	''' or written, so do not rename them here alone.
	''' </summary>
	Private Const sIniOut As String = "Initial_Outlet_Port"
	Private Const sCurIn As String = "Inlet_Port_Map"
	Private Const sCurOut As String = "Outlet_Port_Map"

	''' <summary>
	''' Entries are separated by "|", so no type name listed here may itself contain that character.
	''' </summary>
	Private Const sAccumTypes As String = "chrom_feed|chrom_product"
	''' <summary>
	''' This list holds every entry of sAccumTypes plus chrom_pump. A type added to sAccumTypes
	''' belongs here too if the two are to stay in step.
	''' </summary>
	Private Const sExternalTypes As String = "chrom_feed|chrom_product|chrom_pump"
	''' <summary>
	''' These two names also appear inside sAccumTypes and sExternalTypes, so renaming either one
	''' means editing all three constants.
	''' </summary>
	Private Const sProdUnitType As String = "chrom_product"
	Private Const sFeedUnitType As String = "chrom_feed"
	''' <summary>
	''' Entries are separated by "|". The word linear also appears inside the third entry, so any
	''' test for an isotherm should compare whole entries, not substrings, or "linear" will also
	''' match the combined option.
	''' </summary>
	Private Const sOptValidIsotherms As String = _
	"linear|extended langmuir|linear with extended langmuir"

	Private Const sNoWarn As String = "estimation_module|history_table"
	Private Const sSimStrat As String = "Simulated Moving Bed"
	' variable for port dimension check
	Private Const bCheckPP As Boolean = False
	Private Const sFormSubCaption As String = "Configure Continuous Counter-Current Separator"

	Private lSigFigs As Integer				'Maximum significant figures in the interface
	Private lLastHelpID As Integer			'Last help id asked for in this session
	Private lMouseX As Integer				'Last Mouse X Position
	Private lMouseY As Integer				'Last Mouse Y Position
	Private iPort As Short					'LastPortSelected
	Private iPortS As Short					'LastSubPortSelected
	Private bOpened As Boolean				'Form has been opened
	Private bReporting As Boolean			 'Called by frame
	Private sLastMode As String				'Last simulation mode
	Private sLastState As String			'Last simulation state
	Private dLastTime As Double				'Last simulation time
	Private dComInt As Double				'Communication interval

	''' <summary>
	''' Port and layer counts are Short, so they hold at most 32767. Values taken from Integer
	''' fields or text input need a range check before they are assigned here.
	''' </summary>
	Private iNumOut As Short				'Number of Outlet Ports for Unit Op
	Private iNumIn As Short					'Number of Inlet Ports for Unit Op	
	Private iNumLayers As Short 			  'Number of Layers for Unit Op 

	Private sMyName As String			   'Block Name
	Private sIsotherm As String				'Isotherm of the component

	'Graph Layout
	Private EndY As Single
	''' <summary>
	''' Layout coordinates are Single, while the mouse position fields are Integer, so convert when
	''' mixing the two.
	''' </summary>
	Private StartY As Single
	Private StartX As Single
	Private EndX As Single
	Private IncY As Single

	Private txtNumLayersLeaveHandled As Boolean
	Private txtOptionLeft As Boolean
	Private raiseCboPortSelectedIndexChanged As Boolean


#End Region 'Chrom_CCCSep Module (Configure Chromatography Separator)
End Class
