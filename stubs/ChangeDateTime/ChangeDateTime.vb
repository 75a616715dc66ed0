' Stand-in for ChangeDateTime.exe, which on Windows set the regional date and time formats.
' A separate process cannot set them for Mono, so VellaRel's start sets the culture itself;
' modSys.GetSysInfo only needs this file to exist and start.
Module ChangeDateTime
    Sub Main()
    End Sub
End Module
