' Stand-in for the one member of System.Diagnostics.Process that the program calls and that
' fails under this Mono: Start of a document throws Win32Exception "Access denied" here.
' Declared in the program's own source, it wins over the framework's class. Start hands the file
' to xdg-open (Debian's xdg-utils), which opens it with the desktop's program for it.
Namespace Global.System.Diagnostics

    Friend Class Process
        Public Shared Function Start(ByVal fileName As String) As Process
            Shell("xdg-open """ & fileName & """", AppWinStyle.NormalFocus)
            Return Nothing
        End Function
    End Class

End Namespace
