''' <summary>
''' Variables shared by the program's parts.
''' </summary>
Module Globals
    ' True while an extraction runs; the Start button reads it to choose between Start and Stop.
    Public fActiveScan As Boolean
    ' The main window's handle, set when Form1 loads.
    Public hParent As IntPtr
End Module
