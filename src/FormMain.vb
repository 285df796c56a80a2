Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'it is displayed in the form Text

    Public alea As Integer

    Public rankID As Integer

    Public stopCode As Integer

    Public Const manualBasicCode As Integer = 2000

    'Multipurpose
    '*************
    Public ODF_Buffer As String

    Public msgBuffer As String
    Public msgText As String

    ''' <summary>
    ''' As an uninitialized Boolean field, soundOn starts as False, so sound stays off until some
    ''' code sets it to True.
    ''' </summary>
    Public soundOn As Boolean
    Public soundFile As String

    Public prefSampleSetFolder As String
    Public prefCustomOrganFolder As String

    ''' <summary>
    ''' Holds a RichTextBoxStreamType, the enum that RichTextBox.LoadFile and SaveFile take to
    ''' choose a format such as RichText or PlainText; unassigned, it holds RichText, the enum's
    ''' zero value.
    ''' </summary>
    Public filetype As System.Windows.Forms.RichTextBoxStreamType

    ''' <summary>
    ''' The five manual constants are consecutive integers from 0 through 4, so they can serve as
    ''' zero-based array indexes or Select Case values; a further manual would need another distinct
    ''' value, such as 5, so it does not collide with these.
    ''' </summary>
    Public Const Pedal As Integer = 0
    Public Const Great As Integer = 1
    Public Const Swell As Integer = 2
    Public Const Positive As Integer = 3
    Public Const choir As Integer = 4

    ''' <summary>
    ''' Unlike the other String fields here, which start as Nothing, patternName starts as an empty
    ''' string, so it can be concatenated or have its Length read before anything assigns it.
    ''' </summary>
    Public patternName As String = ""

    Public activeRank As Integer

    Public uniqueID As Integer
    'Composite System
    Public backImgObj As PictureBox
    ''' <summary>
    ''' The counters rankcount, nbrRankInTheSet, couplerCount and totalStopsCount all start at 0 as
    ''' Integer fields and are never reset in the code shown here.
    ''' </summary>
    Public rankcount As Integer

    Public nbrRankInTheSet As Integer

    Public couplerCount As Integer
    Public totalStopsCount As Integer

    ''' <summary>
    ''' Declared As Object, so under Option Strict On any arithmetic or comparison on it needs an
    ''' explicit conversion such as CDbl first; it holds Nothing until assigned.
    ''' </summary>
    Public maxTuningError As Object

    'Requirements
    Public iniFile As String

    Public requiredPattern As String

    'Intended Required Files
    Public iSetFolder As String
    Public iRankFolder As String
    Public iFolder As String
    Public iFile As String
    Public iRequiredFile As String
    Public iSetCounter As Integer
    Public iRankCounter As Integer

    ''' <summary>
    ''' Declared with no bounds, cbColor is Nothing until it is assigned or sized with ReDim, and
    ''' indexing it before then throws a NullReferenceException.
    ''' </summary>
    Public cbColor() As Color

#Region "Controls"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these controls lets event handlers in this partial class bind to them through
    ''' Handles clauses, and Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents cb17 As System.Windows.Forms.Label
    Friend WithEvents cb16 As System.Windows.Forms.Label
    Friend WithEvents cb15 As System.Windows.Forms.Label
    Friend WithEvents cb14 As System.Windows.Forms.Label
    Friend WithEvents cb13 As System.Windows.Forms.Label
    Friend WithEvents cb12 As System.Windows.Forms.Label
    Friend WithEvents cb11 As System.Windows.Forms.Label
    Friend WithEvents cb10 As System.Windows.Forms.Label
    Friend WithEvents cb09 As System.Windows.Forms.Label
    Friend WithEvents cb08 As System.Windows.Forms.Label
    Friend WithEvents cb07 As System.Windows.Forms.Label
    ''' <summary>
    ''' The coupler checkboxes are numbered 27, 28 and 30 with no 29, so code that builds control
    ''' names from a running number cannot assume every number exists.
    ''' </summary>
    Friend WithEvents CheckBoxCoupler30 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCoupler28 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCoupler27 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTremDepth As System.Windows.Forms.Label
    Friend WithEvents TrackBarTremulantDepth As System.Windows.Forms.TrackBar
    Friend WithEvents LabelRam As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutFENVEREXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSoundActivated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhereAreYourPathsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBoxBkGrnd1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBkGrnd2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBkGrnd3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBkGrnd4 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuOpenFenverexExtendedTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBoxOrganName As System.Windows.Forms.TextBox
    Friend WithEvents Menu_Parameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YIntervalBeetwenDrawstopsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuYGap10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuYGap20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuYGap30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBoxBkGrnd5 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuDrawstopStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhiteSmallMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WhiteLargeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WoodSmallMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WoodLargeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RectangleWhiteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxUniqueID As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFastControl As System.Windows.Forms.Button

#End Region

End Class
