Option Strict On
Option Explicit On

Module modCommon
    ''' <summary>
    ''' PrepareINI replaces this with an instance bound to AMPSmm.xml.
    ''' </summary>
    Public iniLibrary As New XMLINI
End Module
