''' <summary>
''' Stand-in for the maker's licence key check, which is not to be had here. It refuses every key,
''' so the licence check of 壁CHAN stays in force.
''' </summary>
Public Class LicenceServer

    Public Shared Function CheckKey(ByVal strType As String, ByVal strID As String, ByVal strKey As String) As Boolean
        Return False
    End Function

End Class
