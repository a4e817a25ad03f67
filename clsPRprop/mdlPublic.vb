' Holds one shared copy of component data for the property code: identification text, critical and
' reference constants, equation-of-state coefficient tables, transport-property and saturation
' coefficients, and validity ranges. Every member is a Public field of a Module, so any code in
' the project reads and writes the same values. Nothing is initialized here, so numbers start at
' zero and strings at Nothing until code assigns them.
Option Strict Off
Option Explicit On
Module mdlPublic
	'---------------------------------------------------------
	'PUBLIC VARIABLES:
	'---------------------------------------------------------
	'COMPONENT IDENTIFICATION DATA
	Public sCASNo As String
	Public sName As String
	Public sCName As String
	Public sTWA As String
	Public sGWP As String
	Public sFlam As String
	Public MolW As Double
	Public Ttrip As Double
	Public Tb0 As Double
	Public Tc As Double
	Public TcM As Double
	Public Pc As Double
	Public PcM As Double
	Public Dc As Double
	Public DcM As Double
	Public HcM As Double
	Public ScM As Double
	Public Omega As Double
	Public DipM As Double
	Public FPoint As String
	Public IPoint As String
	Public Dred As Double
	Public Tred As Double
	Public Ri As Double
	Public RMW As Double
	' REFERENCE EOS
	Public nF0 As Integer
	Public nCp0 As Integer
	Public href As Double
	Public sref As Double
	''' <summary>
	''' Visual Basic array bounds are upper indices, so nFr(3) has four elements, indexed 0 through
	''' 3.
	''' </summary>
	Public nFr(3) As Integer
	''' <summary>
	''' Each table has one more row and column than its bounds show: cF0(10, 2) is 11 rows by 3
	''' columns, and cFr1(30, 3) is 31 rows by 4 columns.
	''' </summary>
	Public cF0(10, 2) As Double
	Public cFr0(22, 2) As Double
	Public cFr1(30, 3) As Double
	Public cFr2(10, 8) As Double
	Public cFr3(10, 7) As Double
	Public cCp0(10, 2) As Double
	'MIXING RULES
	Public cF0mix(1) As Double
	'THERMAL CONDUCTIVITY
	Public TredThC As Double
	Public DredThC As Double
	Public PredThC As Double
	Public nThC0 As Integer
	Public nThCR As Integer
	''' <summary>
	''' cThC0(6) has seven entries, indexed 0 to 6, while cThCR(12, 2) is 13 rows by 3 columns.
	''' </summary>
	Public cThC0(6) As Double
	Public cThCR(12, 2) As Double
	Public ThCCxi0 As Double
	Public ThCCR0 As Double
	Public ThCCqd As Double
	Public ThCCGamma As Double
	'VISCOSITY
	Public TredVis As Double
	Public DredVis As Double
	Public nVis0 As Integer
	Public nVisR As Integer
	Public cVis0(6) As Double
	Public cVisR(15, 2) As Double
	Public Predap As Double
	Public Tredap As Double
	Public Dredap As Double
	Public Rcp0 As Double
	Public Tredcp0 As Double
	'BUBBLE & DEW-LINE
	Public nPbbl As Integer
	Public nPdew As Integer
	Public nDdew As Integer
	Public nDbbl As Integer
	Public tDTdew As Double
	Public tDTbbl As Double
	Public cDTdew As Double
	Public cDTbbl As Double
	Public Zra As Double
	''' <summary>
	''' The bubble and dew tables have two columns, indexed 0 and 1.
	''' </summary>
	Public cPbbl(12, 1) As Double
	Public cPdew(12, 1) As Double
	Public cDdew(10, 1) As Double
	Public cDbbl(10, 1) As Double
	Public cVisRcp(3) As Double
	'THERMODYNAMIC PROPERTIES
	Public nXQ As Integer
	Public cXQ(10, 2) As Double
	'SATURATED LIQUID ENTHALPY
	Public nHsl As Integer
	Public cHsl(10, 2) As Double
	'SATURATED VAPOR ENTHALPY
	Public nHsv As Integer
	Public cHsv(10, 2) As Double
	'SATURATED LIQUID ENTROPY
	Public nSsl As Integer
	Public cSsl(10, 2) As Double
	'SATURATED VAPOR ENTROPY
	Public nSsv As Integer
	Public cSsv(10, 2) As Double
	'SATURATED LIQUID DENSITY
	Public nDsl As Integer
	Public cDsl(10, 2) As Double
	'SATURATED VAPOR DENSITY
	Public nDsv As Integer
	Public cDsv(10, 2) As Double
	'SATURATED LIQUID HEAT CAPACITY
	Public nCpsl As Integer
	Public cCpsl(10, 2) As Double
	'SATURATED VAPOR HEAT CAPACITY
	Public nCpsv As Integer
	Public cCpsv(10, 2) As Double
	'PROPERTY RANGES
	Public Trnmax As Double
	Public Trnmin As Double
	Public Drnmax As Double
	Public Drnmin As Double
	Public Prnmax As Double
	Public Prnmin As Double
End Module
