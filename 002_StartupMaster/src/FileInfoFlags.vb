''' <summary>
''' What SHGetFileInfoA is asked for, with the shell's values.
''' </summary>
<Flags()>
Friend Enum FileInfoFlags
    SmallIcon = &H1
    Icon = &H100
End Enum
