' Backup modes with explicit values 0 to 3, independent of member order.
Namespace FormulaGuide
'备份方式：File为保存Sheet池；RngValue为保存单元格的值；RngFmt为保存单元格的值；Rng为保存单元格的值和公式;
Public Enum BakType
    File = 0
    RngValue = 1
    RngFmt = 2
    Rng = 3
End Enum


End Namespace
