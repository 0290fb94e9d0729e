' Stand-in for format.exe, the FAT32 formatter that the program downloads from its server and starts.
' A formatter works on a drive, a device, and is not rebuilt here: this one says so and formats nothing.
Module Format
    Sub Main()
        MsgBox("This is the stand-in format.exe of PS3 Lite Tools. It formats nothing.", MsgBoxStyle.Information, "FAT32-Formater")
    End Sub
End Module
