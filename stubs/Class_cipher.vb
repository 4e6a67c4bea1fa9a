' STAND-IN for the maker's trial-file cipher, which this repository does not hold. It is compiled
' into the program so that Class_trial runs: it finds no trial file correctly signed and decrypts
' nothing, so the trial check stays closed. It holds no key and no decoder.

Public Class ClassCypherData
    Public fileCorrect As Boolean
End Class

Public Class Class_cipher
    Public Function cypherFile(ByVal path As String) As ClassCypherData
        Return New ClassCypherData
    End Function

    Public Function decrypt(ByVal text As String) As String
        Return ""
    End Function
End Class
