Namespace JalriBex
    ''' <summary>
    ''' UpdateClient stores one of these after each step, and UpdateManager.DoBackground chooses the
    ''' window's prompt from it.
    ''' </summary>
    Friend Enum UpdateState
        Unknown
        Verified
        ServerError
        ServerMessage
        ClientError
        NoUpdateNeeded
        UpdateAvailable
        Updated
    End Enum
    Friend Class FileEntry
        Friend Name As String
        Friend Path As String
        Friend Checksum As String
    End Class
End Namespace
