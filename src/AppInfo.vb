''' <summary>
''' frm表面図柄 (frm____.16.vb) imports this module; nothing in it is called.
''' </summary>
Module AppInfo
End Module
