Imports System.ComponentModel   'For theEventArgs class
Imports System.IO               'For PathName, Path, FileName, etc.

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'This form is the Main form that houses all others.



#Region "Variables List"

    'This variable holds the value of whether the program is running the STAXL Matcher or not.
    Dim RunSTAXLMatcher As Boolean

    'This boolean is used to determine if the user has saved the data
    'before exiting or to indicate if has ever been saved.
    'The QueryUnload event uses it.
    Dim Saved As Boolean

    'This string variable holds the name of the current data file
    'Note: It is blank if the user hasn't saved it yet.
    Dim SavedName As String

    'This is a boolean to say if the program is being run interactively ot not.
    Dim Interactive As Boolean

    'This variable holds the current linear units and is used to give
    'the program a hint on what the user wants to do and to what to update
    'after the user makes a change.
    Dim strLastLinearUnits As String

    'This variable holds the current temperature units and is used to give
    'the program a hint on what the user wants to do and to what to update
    'after the user makes a change.
    Dim strLastTempUnits As String

    'This form houses the custom temperature range chart.
    Dim frmTempChartRangeRun As frmTempChartRange

    'This form houses the Order of Magnitude chart.
    Dim frmOrderOfMBRun As frmOrderOfMB

    'These variables hold the end users choices of maximum shaft diameters,
    'housing diameters, housing length, bearing thickness, and the total width
    'of keepers.  They are set in the LostFocus event or when they are loaded
    'from the Open event.  Initialized in Initialization()
    Dim dblEnteredMaxShaftDiameter As Double
    ''' <summary>
    ''' Each entered value below has a companion field with the same name plus Scale, declared right
    ''' after it. Keep them in pairs: adding, removing or renaming one of a pair means doing the
    ''' same to the other.
    ''' </summary>
    Dim dblEnteredMaxShaftDiameterScale As Double
    Dim dblEnteredMaxHousingDiameter As Double
    Dim dblEnteredMaxHousingDiameterScale As Double
    Dim dblEnteredMinHousingDiameter As Double
    Dim dblEnteredMinHousingDiameterScale As Double
    Dim dblEnteredHousingLength As Double
    Dim dblEnteredHousingLengthScale As Double
    Dim dblEnteredBondAgentFilmThk As Double
    Dim dblEnteredBondAgentFilmThkScale As Double
    Dim dblEnteredTotalWidthOfKeepers As Double
    Dim dblEnteredTotalWidthOfKeepersScale As Double
    Dim dblEnteredGM2401Thk As Double
    Dim dblEnteredGM2401ThkScale As Double

    'These variables hold the allowance for stack-up tolerance.
    'User -> Chart Defaults feature
    Dim dblAllowanceForStackUpTolerance As Double
    ''' <summary>
    ''' This follows the same value-and-Scale pairing as the entered dimensions above.
    ''' </summary>
    Dim dblAllowanceForStackUpToleranceScale As Double

    'This boolean is used to turning off several event subs.
    '1) Prevents for checking data in the txtAllowanceForStackUpTolerance_LostFocus sub
    'while the user is trying to save.
    'Sets this to true during a save and back to false after.
    'Used By:  txtAllowanceForStackUpTolerance_LostFocus
    Dim SettingTempChartDefaults As Boolean

    'This variable holds the version number of this program.
    'Used in the About textbox.
    Dim strVersion As String

#End Region 'Variables List

    ''' <summary>
    ''' The Alias picks the ANSI entry point, WinHelpA, and the Ansi keyword marshals HelpFile as a
    ''' single-byte string to match it. If only one of the two is changed, for example pointing the
    ''' alias at the wide entry point while keeping Ansi, the help file path reaches Windows in the
    ''' wrong encoding.
    ''' </summary>
    Private Declare Ansi Function OSWinHelp Lib "user32" Alias "WinHelpA" (ByVal hwnd As IntPtr, ByVal HelpFile As String, ByVal wCommand As Integer, ByVal dwData As IntPtr) As Integer

    ''' <summary>
    ''' InitializeComponent must run before any code touches the controls declared below. Until it
    ''' runs, each of those fields is Nothing, and any access throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
#End Region 'Windows Form Designer generated code

End Class
