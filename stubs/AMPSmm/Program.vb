' Stand-in for AMPSmm.exe, the media manager that mmLaunch starts after saving the chosen library
' into AMPSmm.xml; only Windows has the real one. It says that it started, and ends.

Option Strict On
Option Explicit On

Module Program
    Sub Main()
        Console.WriteLine("AMPSmm (stand-in) started.")
    End Sub
End Module
