' Stands in for the constants of the PowerPacks VB6 Printer compatibility library
' (Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6) that the program's printing code uses.
' Only the scale modes the stand-in Printer can convert and the two orientations are here; the
' numbers are those of VB6's Printer object.
Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    ''' <summary>Units of Printer.ScaleMode (CurrentX and CurrentY are in these).</summary>
    Public Enum ScaleModeConstants As Short
        vbTwips = 1
        vbPoints = 2
        vbInches = 5
        vbMillimeters = 6
        vbCentimeters = 7
    End Enum

    ''' <summary>Values of Printer.Orientation.</summary>
    Public Enum PrinterObjectConstants As Short
        vbPRORPortrait = 1
        vbPRORLandscape = 2
    End Enum

End Namespace
