''' <summary>
''' frm表面図柄 (frm表面図柄.データ読込書込.vb) imports this module; nothing in it is called.
''' </summary>
Module AppInfo
End Module
