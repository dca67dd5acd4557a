' Stand-in for the string table that the original build hid its strings in. The strings are not
' decoded here: Lookup hands back the key itself as its text, so every caller gets a string.
Module StringTable
    Friend Function Lookup(ByVal key As Integer) As String
        Return key.ToString()
    End Function
End Module
