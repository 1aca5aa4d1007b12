' The program's shared values and helpers (the start's part; other parts add theirs as Partial Module myModule).
Partial Public Module myModule
End Module
