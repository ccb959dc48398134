Partial Public Module GDeclaration
    ''' <summary>The card printers the automaton can drive (the configurator's printer list, in its order).</summary>
    Public Enum EAutPrinterType
        Evolis
        Magicard_Enduro_PLUS
        Magicard_Rio_2
        Zebra_P430_P330
        zebra_ZXP3
        JaiElegance
        PrimaID_PV25
        Bodet
        UCP_ICP50
    End Enum
End Module
