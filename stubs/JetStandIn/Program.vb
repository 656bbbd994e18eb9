' Stand-in for the Access (Jet) database engine: the program's start on this machine. Its App.config
' registers the stand-in provider, then it runs PNRWatcher's own entry point.
Module Program
    <STAThread>
    Sub Main()
        GetType(PNRWatcher.StartUp).Assembly.EntryPoint.Invoke(Nothing, Nothing)
    End Sub
End Module
