''' <summary>
''' Information flags of a card (its chip flags), read under two sets of names.
''' </summary>
<Flags>
Public Enum InfoFlags
    None = 0
    WebShopUsageOnly = 1
    NotPrintable = 2
    HybridCard = 4
    DtaNumberPrintedOn = 8
    FlagWebShopUsageOnly = WebShopUsageOnly
    PreventPrintingEnabled = NotPrintable
    HybridCardEnabled = HybridCard
    CardNumberPrintedOn = DtaNumberPrintedOn
End Enum
