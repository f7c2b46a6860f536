Imports System.xml
Imports GALRARIX.PathLib

Namespace TeamScoreboard
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declaring these fields WithEvents lets Handles clauses elsewhere in this partial class
    ''' attach to them. Assigning another control to a field moves those handlers to the new
    ''' control, and assigning Nothing detaches them. Friend access also exposes each control to
    ''' other code in the same assembly.
    ''' </summary>
    Friend WithEvents ksSortTeams As GALRARIX.Options.KeySelect
    Friend WithEvents gbTeamLayout As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons are mutually exclusive only among siblings in the same container, so the
    ''' panels and group boxes these option buttons are placed in decide which choices switch each
    ''' other off, not the shared name prefixes.
    ''' </summary>
    Friend WithEvents pnlSortOrientation As System.Windows.Forms.Panel
    Friend WithEvents optSortOrientationVertical As System.Windows.Forms.RadioButton
    Friend WithEvents optSortOrientationHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents lblSortOrientation As System.Windows.Forms.Label
    Friend WithEvents pnlSortStartLocation As System.Windows.Forms.Panel
    Friend WithEvents optSortStartLocationTopRight As System.Windows.Forms.RadioButton
    Friend WithEvents optSortStartLocationTopLeft As System.Windows.Forms.RadioButton
    Friend WithEvents lblSortStartLocation As System.Windows.Forms.Label
    Friend WithEvents optSortStartLocationBottomRight As System.Windows.Forms.RadioButton
    Friend WithEvents optSortStartLocationBottomLeft As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Of the numbered score change fields, only suffixes 2 and 3 have both a NumericUpDown and a
    ''' KeySelect declared here, so code that pairs them by suffix must not assume every number has
    ''' both controls.
    ''' </summary>
    Friend WithEvents nudScoreChange1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudScoreChange2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ksScoreChange2 As GALRARIX.Options.KeySelect
    Friend WithEvents nudScoreChange3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ksScoreChange3 As GALRARIX.Options.KeySelect
    Friend WithEvents lblChangeAmount As System.Windows.Forms.Label
    Friend WithEvents gbSortAnimation As System.Windows.Forms.GroupBox
    Friend WithEvents lblSortAnimationDuration As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown's Value is a Decimal, so storing the duration or frame rate in an integer
    ''' setting needs a conversion. Assigning a Value outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException, so limits must be in place before saved values are loaded.
    ''' </summary>
    Friend WithEvents nudSortAnimationDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSortAnimationFPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSortAnimationFPS As System.Windows.Forms.Label
    Friend WithEvents chkSortAnimationEnabled As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' btnTeamsClear and btnTeamsRemoveSelected are two separate Button fields. Each one acts only
    ''' through whatever handler is attached to its own field.
    ''' </summary>
    Friend WithEvents btnTeamsClear As System.Windows.Forms.Button
    Friend WithEvents gbClockSize As System.Windows.Forms.GroupBox
    Friend WithEvents lblClockSizePercent As System.Windows.Forms.Label
    Friend WithEvents nudClockSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPrintForm As System.Windows.Forms.Button
    ''' <summary>
    ''' PrintForm comes from the Visual Basic PowerPacks library, so printing this window needs that
    ''' assembly deployed with the program.
    ''' </summary>
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    ''' <summary>
    ''' PrintDialog1 and PrintForm1 are independent components. Any printer chosen in the dialog
    ''' reaches the PowerPacks printer only if code copies the dialog's settings across.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pnlLayoutOption As System.Windows.Forms.Panel
    Friend WithEvents lblLayoutOption As System.Windows.Forms.Label
    ''' <summary>
    ''' The three layout choices sit beside two column and row counters. A setting saved from this
    ''' form needs the chosen button together with the matching counter's Decimal value to rebuild
    ''' the layout.
    ''' </summary>
    Friend WithEvents rbLayoutOptionAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rbLayoutOptionCols As System.Windows.Forms.RadioButton
    Friend WithEvents rbLayoutOptionRows As System.Windows.Forms.RadioButton
    Friend WithEvents nudLayoutOptionCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLayoutOptionRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSaveWindowState As System.Windows.Forms.CheckBox
    Friend WithEvents gbTeamNameHeight As System.Windows.Forms.GroupBox
    Friend WithEvents nudTeamNameHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTeamNameHeightLabel As System.Windows.Forms.Label
    Friend WithEvents gbSortTeams As System.Windows.Forms.GroupBox
    Friend WithEvents optSortDirectionDecreasing As System.Windows.Forms.RadioButton
    Friend WithEvents optSortDirectionIncreasing As System.Windows.Forms.RadioButton
    Friend WithEvents btnTeamNameFont As System.Windows.Forms.Button
    Friend WithEvents txtTeamNameFont As System.Windows.Forms.TextBox
    Friend WithEvents lblTeamNameFont As System.Windows.Forms.Label
    ''' <summary>
    ''' FontDialog1.Font holds the user's choice only after ShowDialog returns OK. txtTeamNameFont
    ''' is a plain TextBox, so a chosen Font must be turned into text before it can be shown there.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnResetDisplayPosition As System.Windows.Forms.Button
    ''' <summary>
    ''' The four display position and size counters are separate NumericUpDowns. Each keeps its own
    ''' Minimum and Maximum, so a width or height of zero is possible only if its Minimum allows it.
    ''' </summary>
    Friend WithEvents nudDisplayHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDisplayWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDisplayY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDisplayX As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Label13 through Label16 are plain labels declared only by number.
    ''' </summary>
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkSetDisplayPosition As System.Windows.Forms.CheckBox
    Friend WithEvents ksTimeOut As GALRARIX.Options.KeySelect
    Friend WithEvents ssEndOfTimeout As GALRARIX.Options.SoundSelect
    ''' <summary>
    ''' The timeout length, end-of-timeout sound and timeout key share the GALRARIX.Options selector
    ''' types used for the other key, picture and title settings. Any change to those types' members
    ''' affects all of these fields together.
    ''' </summary>
    Friend WithEvents tsTimeOutLength As GALRARIX.Options.TimeSelect
    Friend WithEvents psScoreboardPicture As GALRARIX.Options.PictureSelect
    Friend WithEvents tsScoreboardTitle As GALRARIX.Options.TextSelect
    ''' <summary>
    ''' A TabPage shows its child controls only after it has been added to a TabControl's TabPages
    ''' collection.
    ''' </summary>
    Friend WithEvents tpScoreboardDisplay As System.Windows.Forms.TabPage
    Friend WithEvents gbTopItemOrder As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The two top item order buttons stand for the two possible orders of picture and title, one
    ''' of each.
    ''' </summary>
    Friend WithEvents rbTopItemOrderPictureTitle As System.Windows.Forms.RadioButton
    Friend WithEvents rbTopItemOrderTitlePicture As System.Windows.Forms.RadioButton
    Friend WithEvents gbTopItemHeight As System.Windows.Forms.GroupBox
    Friend WithEvents lblScoreboardTitleHeightRight As System.Windows.Forms.Label
    Friend WithEvents nudScoreboardTitleHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblScoreboardPictureHeightRight As System.Windows.Forms.Label
    Friend WithEvents nudScoreboardPictureHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblScoreboardPictureHeightLeft As System.Windows.Forms.Label
    Friend WithEvents lblScoreboardTitleHeightLeft As System.Windows.Forms.Label
    Friend WithEvents btnTeamsRemoveSelected As System.Windows.Forms.Button
    Friend WithEvents gbSelectedTeam As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ksTeamBuzzInKey uses the same KeySelect type as the sort, score change and timeout key
    ''' selectors.
    ''' </summary>
    Friend WithEvents ksTeamBuzzInKey As GALRARIX.Options.KeySelect
End Class
End Namespace
