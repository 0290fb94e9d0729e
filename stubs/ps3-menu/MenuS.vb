' Stand-in for the PS3 Live Menu (ps3-menu.dll), a library of the program's maker that the program
' downloads from its server at every start and that can't be had here. It holds only the two menus
' that the program's own messages send the user to.
Public Class MenuS
    Inherits MenuStrip

    Public Sub New()
        Dim homebrews As New ToolStripMenuItem("Homebrews")
        homebrews.DropDownItems.Add("Backup Managers")
        Dim windowsTools As New ToolStripMenuItem("Windows Tools")
        windowsTools.DropDownItems.Add("FAT32-Formater", Nothing, Sub() Process.Start("format.exe"))
        Items.AddRange({homebrews, windowsTools})
    End Sub
End Class
