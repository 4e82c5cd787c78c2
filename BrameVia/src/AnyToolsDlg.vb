' Designer-generated partial form that holds references to a nine-button grid, two score text
' boxes and several labels, along with the state used by the rest of the class. That state is
' turn, winner and tally counters, a Calculator reference, loan figures, and pipe-delimited unit
' lists for conversions.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class AnyToolsDlg
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, when disposing is True, and only if
        ' the designer created a container; on the finalizer path other managed objects are left
        ' alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to these controls; assigning a new
    ''' control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents txtScore2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtScore1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblTurn As System.Windows.Forms.Label
    Friend WithEvents btnTTT0 As System.Windows.Forms.Button
    Friend WithEvents btnTTT8 As System.Windows.Forms.Button
    Friend WithEvents btnTTT7 As System.Windows.Forms.Button
    Friend WithEvents btnTTT6 As System.Windows.Forms.Button
    Friend WithEvents btnTTT5 As System.Windows.Forms.Button
    Friend WithEvents btnTTT4 As System.Windows.Forms.Button
    Friend WithEvents btnTTT3 As System.Windows.Forms.Button
    Friend WithEvents btnTTT2 As System.Windows.Forms.Button
    Friend WithEvents btnTTT1 As System.Windows.Forms.Button

#Region "Members...maybe one day these should be properties"
    ''' <summary>
    ''' Int32 and Integer are the same 32-bit type, so every counter here starts at zero and shares
    ''' the same range.
    ''' </summary>
    Private intTurn As Int32
    Private intWinner As Int32
    Private intP1Wins As Int32
    Private intP2Wins As Int32
    Private intDraws As Int32
    Private intGames As Integer
#End Region
#Region "Properties and Backing Members"
    ''' <summary>
    ''' This holds Nothing until something assigns a Calculator instance, so it must be set before
    ''' any use.
    ''' </summary>
    Private myCalc As Calculator

#End Region

#Region "Finance Handlers"
    Private intNumPayments As Integer
    Private dblPayment As Double
    Private dblLoanAmt As Double
    Private dblIntAmt As Double
    Private dblTotPrincipal As Double
    Private dblTotInterest As Double
    Private intYears As Integer
#End Region
#Region "Converter Handlers"
    ''' <summary>
    ''' Each constant packs its choices into one string; splitting on "|" yields seven categories
    ''' here, nine length units below and two temperature units.
    ''' </summary>
    Private Const CONVERSION_TYPES As String = "Length|Mass|Volume|Speed|Power|Temperature|Area"
    Private Const LENGTH_VALUES As String = "Kilometer(s)|Meter(s)|Decimeter(s)|Centimeter(s)|Millimeter(s)|Statute Mile(s)|Yard(s)|Feet|Inches"
    Private Const AREA_VALUES As String = "Hectares|Acres|Square Rods"
    Private Const MASS_VALUES As String = "Kilogram(s)|Gram(s)|Milligram(s)|Metric Tonne(s)|Short Ton(s)|Pound(s)|Ounce(s)"
    Private Const VOLUME_VALUES As String = "Liter(s)|Milliliter(s)|Cubic Centimeter(s)|Cubic Decimeter(s)|Quart(s)|Pint(s)|Gallon(s)|Cup(s)|Cubic Feet|Fluid Ounce(s)|Cubic Inch(es)"
    Private Const SPEED_VALUES As String = "Kilometers/Hour|Miles/Hour|Meters/Hour|Meters/Second|Feet/Hour"
    Private Const POWER_VALUES As String = "Horsepower|Watts|Kilowatts|Joules/Second"
    Private Const TEMPERATURE_VALUES As String = "Degrees Centigrade|Degrees Fahrenheit"
#End Region
End Class
