Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

''' <summary>
''' Defines some constants for the Printer object
''' </summary>
Friend Module PrinterObjectConstants
#Region "Color Mode Constants"
    ''' <summary> The output is printed in black-and-white if the printer is color capable </summary>
    Public Const vbPRCMMonochrome As Short = 1

    ''' <summary> The output is printed in colors if the printer is color capable </summary>
    Public Const vbPRCMColor As Short = 2
#End Region

#Region "Duplex Mode Constants"
    ''' <summary> Prints on one side of the paper (this is the default) </summary>
    Public Const vbPRDPSimplex As Short = 1

    ''' <summary> 
    ''' Prints on both sides of the paper, left-to-right (horizontal) binding 
    ''' </summary>
    Public Const vbPRDPHorizontal As Short = 2

    ''' <summary>
    ''' Prints on both sides of the paper, top-to-bottom (vertical) binding 
    ''' </summary>
    Public Const vbPRDPVertical As Short = 3
#End Region

#Region "Orientation Constants"
    ''' <summary> 
    ''' Top edge of the paper (short side for letter size) 
    ''' </summary>
    Public Const vbPRORPortrait As Short = 1

    ''' <summary> 
    ''' Top edge of the paper (long side for letter size) 
    ''' </summary>
    Public Const vbPRORLandscape As Short = 2
#End Region

#Region "Paper Bin Constants"
    ''' <summary> Upper bin for sheet feeder </summary>
    Public Const vbPRBNUpper As Short = 1

    ''' <summary> Lower bin for sheet feeder </summary>
    Public Const vbPRBNLower As Short = 2

    ''' <summary> Middle bin for sheet feeder </summary>
    Public Const vbPRBNMiddle As Short = 3

    ''' <summary> Manual feed </summary>
    Public Const vbPRBNManual As Short = 4

    ''' <summary> Envelope feeder </summary>
    Public Const vbPRBNEnvelope As Short = 5

    ''' <summary> Manual envelope feeder </summary>
    Public Const vbPRBNEnvManual As Short = 6

    ''' <summary> Automatic bin </summary>
    Public Const vbPRBNAuto As Short = 7

    ''' <summary> PrintQuality compatible continuous-form bin for sheet feeder </summary>
    Public Const vbPRBNTractor As Short = 8

    ''' <summary> PrintQuality compatible small-format bin for tray or cassette </summary>
    Public Const vbPRBNSmallFmt As Short = 9

    ''' <summary> PrintQuality compatible large-format bin for tray or cassette </summary>
    Public Const vbPRBNLargeFmt As Short = 10

    ''' <summary> PrintQuality compatible large-capacity bin for sheet feeder </summary>
    Public Const vbPRBNLargeCapacity As Short = 11

    ''' <summary> PrintQuality compatible cassette bin for tray or cassette </summary>
    Public Const vbPRBNCassette As Short = 14
#End Region

#Region "Paper Size Constants"
    ''' <summary> Letter, 8 1/2 x 11 inches </summary>
    Public Const vbPRPSLetter As Short = 1

    ''' <summary> Letter small, 8 1/2 x 11 inches </summary>
    Public Const vbPRPSLetterSmall As Short = 2

    ''' <summary> Tabloid, 11 x 17 inches </summary>
    Public Const vbPRPSTabloid As Short = 3

    ''' <summary> Ledger, 17 x 11 inches </summary>
    Public Const vbPRPSLedger As Short = 4

    ''' <summary> Legal, 8 1/2 x 14 inches </summary>
    Public Const vbPRPSLegal As Short = 5

    ''' <summary> Statement, 5 1/2 x 8 1/2 inches </summary>
    Public Const vbPRPSStatement As Short = 6

    ''' <summary> Executive, 7 1/4 x 10 1/2 inches </summary>
    Public Const vbPRPSExecutive As Short = 7

    ''' <summary> A3, 297 x 420 millimeters </summary>
    Public Const vbPRPSA3 As Short = 8

    ''' <summary> A4, 210 x 297 millimeters </summary>
    Public Const vbPRPSA4 As Short = 9

    ''' <summary> A4 small, 210 x 297 millimeters </summary>
    Public Const vbPRPSA4Small As Short = 10

    ''' <summary> A5, 148 x 210 millimeters </summary>
    Public Const vbPRPSA5 As Short = 11

    ''' <summary> B4 (JIS), 257 x 364 millimeters </summary>
    Public Const vbPRPSB4 As Short = 12

    ''' <summary> B5 (JIS), 182 x 257 millimeters </summary>
    Public Const vbPRPSB5 As Short = 13

    ''' <summary> Folio, 8 1/2 x 13 inches </summary>
    Public Const vbPRPSFolio As Short = 14

    ''' <summary> Quarto, 215 x 275 millimeters </summary>
    Public Const vbPRPSQuarto As Short = 15

    ''' <summary> 10 x 14 inches </summary>
    Public Const vbPRPS10x14 As Short = 16

    ''' <summary> 11 x 17 inches </summary>
    Public Const vbPRPS11x17 As Short = 17

    ''' <summary> Note, 8 1/2 x 11 inches </summary>
    Public Const vbPRPSNote As Short = 18

    ''' <summary> Envelope #9, 3 7/8 x 8 7/8 </summary>
    Public Const vbPRPSEnv9 As Short = 19

    ''' <summary> Envelope #10, 4 1/8 x 9 1/2 </summary>
    Public Const vbPRPSEnv10 As Short = 20

    ''' <summary> Envelope #11, 4 1/2 x 10 3/8 </summary>
    Public Const vbPRPSEnv11 As Short = 21

    ''' <summary> Envelope #12, 4 3/4 x 11 </summary>
    Public Const vbPRPSEnv12 As Short = 22

    ''' <summary> Envelope #14, 5 x 11 1/2 </summary>
    Public Const vbPRPSEnv14 As Short = 23


    ''' <summary>
    ''' Paper sizes are matched by value, not by their order in this list: further down, C5 is 28
    ''' but is listed after C3 (29) and C4 (30).
    ''' </summary>
    Public Const vbPRPSCSheet As Short = 24     'C size sheet

    ''' <summary>
    ''' The lettered sheet sizes follow ANSI: C is 17 x 22 inches, D is 22 x 34 and E is 34 x 44.
    ''' Each one doubles the area of the one before.
    ''' </summary>
    Public Const vbPRPSDSheet As Short = 25     'D size sheet

    Public Const vbPRPSESheet As Short = 26     'E size sheet

    ''' <summary> DL envelope, 110 x 220 millimeters </summary>
    Public Const vbPRPSEnvDL As Short = 27

    ''' <summary> C3 envelope, 324 x 458 millimeters </summary>
    Public Const vbPRPSEnvC3 As Short = 29

    ''' <summary> C4 envelope, 229 x 324 millimeters </summary>
    Public Const vbPRPSEnvC4 As Short = 30

    ''' <summary> C5 envelope, 162 x 229 millimeters </summary>
    Public Const vbPRPSEnvC5 As Short = 28

    ''' <summary> C6 envelope, 114 x 162 millimeters </summary>
    Public Const vbPRPSEnvC6 As Short = 31

    ''' <summary> C65 envelope, 114 x 229 millimeters </summary>
    Public Const vbPRPSEnvC65 As Short = 32

    ''' <summary> B4 envelope, 250 x 353 millimeters </summary>
    Public Const vbPRPSEnvB4 As Short = 33

    ''' <summary> B5 envelope, 176 x 250 millimeters </summary>
    Public Const vbPRPSEnvB5 As Short = 34

    ''' <summary> B6 envelope, 176 x 125 millimeters </summary>
    Public Const vbPRPSEnvB6 As Short = 35

    ''' <summary> Italy envelope, 110 x 230 millimeters </summary>
    Public Const vbPRPSEnvItaly As Short = 36

    ''' <summary> Monarch envelope, 3 7/8 x 7 1/2 inches </summary>
    Public Const vbPRPSEnvMonarch As Short = 37

    ''' <summary> 6 3/4 envelope, 3 5/8 x 6 1/2 inches </summary>
    Public Const vbPRPSEnvPersonal As Short = 38

    ''' <summary> US standard fanfold, 14 7/8 x 11 inches </summary>
    Public Const vbPRPSFanfoldUS As Short = 39

    ''' <summary> German standard fanfold, 8 1/2 x 12 inches </summary>
    Public Const vbPRPSFanfoldStdGerman As Short = 40

    ''' <summary> German legal fanfold, 8 1/2 x 13 inches </summary>
    Public Const vbPRPSFanfoldLglGerman As Short = 41

    ''' <summary> User-defined (for envelope feeder) </summary>
    Public Const vbPRPSUser As Short = 256
#End Region

#Region "Quality Constants"
    ''' <summary> Draft resolution </summary>
    Public Const vbPRPQDraft As Short = -1

    ''' <summary> Low resolution </summary>
    Public Const vbPRPQLow As Short = -2

    ''' <summary> Medium resolution </summary>
    Public Const vbPRPQMedium As Short = -3

    ''' <summary> High resolution </summary>
    Public Const vbPRPQHigh As Short = -4
#End Region

End Module
End Namespace
