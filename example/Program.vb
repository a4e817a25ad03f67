''' <summary>
''' The caller's part of comPRprop: load a refrigerant, then ask for its saturation data.
''' Usage: PRpropExample.exe R134a 0   (refrigerant name, temperature in ℃)
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        Dim prop As New clsPRprop.comPRprop
        Dim RNo As String = args(0)
        Dim Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW As Double
        Dim T, Pbbl, Pdew, Dl, Dv, Hl, Hv As Double

        prop.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        T = CDbl(args(1)) + 273.15
        prop.FPbbl_T(T, Pbbl, Dl)
        prop.FPdew_T(T, Pdew, Dv)
        prop.FH_TD(T, Dl, Hl)
        prop.FH_TD(T, Dv, Hv)

        Console.WriteLine("{0} at {1} ℃ (molar mass {2} g/mol)", RNo, args(1), MolW)
        Console.WriteLine("           P (kPa)    ρ (kg/m3)   h (kJ/kg)")
        Console.WriteLine("  liquid {0,10:0.00} {1,12:0.00} {2,11:0.00}", Pbbl, Dl * MolW, Hl)
        Console.WriteLine("  vapour {0,10:0.00} {1,12:0.00} {2,11:0.00}", Pdew, Dv * MolW, Hv)
    End Sub

End Module
