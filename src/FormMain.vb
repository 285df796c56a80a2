#Region "Option"

Option Strict On

#End Region

#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Ralvolia.FormUtilities
Imports Ralvolia.FenverexMiscellaneous

#End Region

#Region "FormMain Class Definition (in multiple files part)"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Public OldVars"

    'it is displayed in the form Text

    Public alea As Integer

    Public rankID As Integer

    Public stopCode As Integer

    ''' <summary>
    ''' A Public Const is copied into every place that reads it when that code is compiled.
    ''' Changing 2000 only takes effect where the reading code is rebuilt, and no copy is kept
    ''' per form instance.
    ''' </summary>
    Public Const manualBasicCode As Integer = 2000

    'Multipurpose
    '*************
    Public ODF_Buffer As String

    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. The &amp; operator treats
    ''' Nothing as empty, but calling .Length or .Trim on it throws NullReferenceException.
    ''' String.IsNullOrEmpty tests both cases.
    ''' </summary>
    Public msgBuffer As String
    Public msgText As String

    ''' <summary>
    ''' Starts False, so soundOn reads as off until set. soundFile starts as Nothing, not as an
    ''' empty string.
    ''' </summary>
    Public soundOn As Boolean
    Public soundFile As String

    Public prefSampleSetFolder As String
    Public prefCustomOrganFolder As String

    ''' <summary>
    ''' An unassigned enum field holds 0, which is RichTextBoxStreamType.RichText. Passed to
    ''' RichTextBox.LoadFile before being set, it makes a plain-text file fail with
    ''' ArgumentException because the file is not valid RTF.
    ''' </summary>
    Public filetype As System.Windows.Forms.RichTextBoxStreamType

    ''' <summary>
    ''' These five manual constants are the consecutive values 0 to 4. A new manual needs a
    ''' value no other constant uses (5 is the next one). Visual Basic ignores case, so Choir
    ''' and choir are the same name.
    ''' </summary>
    Public Const Pedal As Integer = 0
    Public Const Great As Integer = 1
    Public Const Swell As Integer = 2
    Public Const Positive As Integer = 3
    Public Const choir As Integer = 4

    Public patternName As String

    Public activeRank As Integer

    ''' <summary>
    ''' The Integer range ends at 2147483647. Integer.Parse or CInt on a longer digit string
    ''' throws OverflowException, and on non-digit text it throws a format or cast exception.
    ''' </summary>
    Public uniqueID As Integer
    'Composite System
    ''' <summary>
    ''' Nothing until assigned; reading its members before that throws NullReferenceException.
    ''' </summary>
    Public backImgObj As PictureBox
    Public rankcount As Integer

    Public nbrRankInTheSet As Integer

    Public couplerCount As Integer
    Public totalStopsCount As Integer

    ''' <summary>
    ''' Declared As Object, so under Option Strict On it cannot be used in arithmetic or
    ''' comparisons directly. Each numeric use needs an explicit conversion such as CDbl.
    ''' CDbl(Nothing) gives 0, while a non-numeric string throws InvalidCastException.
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
    ''' Nothing until sized with ReDim or assigned; reading a colour before that throws
    ''' NullReferenceException.
    ''' </summary>
    Public cbColor() As Color

#End Region

#Region "Controls"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
#End Region
