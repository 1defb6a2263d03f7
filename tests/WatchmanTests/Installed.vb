''' <summary>
''' Paths of the test run: testbin/ holds Watchman.exe and its installation, as install/ does.
''' </summary>
Public Module Installed
    Public ReadOnly Folder As String = Path.GetDirectoryName(GetType(Watchman.frmwebcam).Assembly.Location)
End Module
