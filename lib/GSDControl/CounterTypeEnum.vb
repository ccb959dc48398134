''' <summary>
''' Counter selection for GAccessControl.GetCounters; only All is defined.
''' </summary>
Public Enum CounterTypeEnum
    All = 0
End Enum
