''' <summary>
''' Sub signatures for a burn taking simulate, eject and overwrite flags, and for an erase.
''' </summary>
Public Delegate Sub CreateCDDelegate(ByVal simulate As Boolean, ByVal ejectWhenComplete As Boolean, ByVal overwrite As Boolean)
Public Delegate Sub EraseCDDelegate(ByVal isFullErase As Boolean)
