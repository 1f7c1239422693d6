''' <summary>
''' Holds one shared constant, a fixed folder path ending in a backslash.
''' </summary>
Module M_main
    Public Const sys_path As String = "c:\tmp\"

End Module
