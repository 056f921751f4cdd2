' Stand-in for RemoteClass, the multi-user XBRL server's remoting library. RemoteServer is the
' server's licence settings: no server is reachable here, so asking it fails as an unreachable
' server does and the program takes its Retry/Cancel path. XBRL holds the shared demo flag.
Namespace Global.RemoteClass

    Public Class RemoteServer
        Inherits MarshalByRefObject

        Public Function getMaxYearAllowed() As Short
            Throw New System.Runtime.Remoting.RemotingException("No XBRL server is reachable.")
        End Function

        Public Function getMaxCompaniesAllowed() As Short
            Throw New System.Runtime.Remoting.RemotingException("No XBRL server is reachable.")
        End Function
    End Class

    Public Class XBRL
        Public Shared Property IsDemo As Boolean
    End Class

End Namespace
