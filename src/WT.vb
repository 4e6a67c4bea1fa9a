Imports System.IO

Friend Module WT
#Region "VARIABLES"
    Private Const LicenseKey1 As String = "sd)fjbo4v6q54'(|`~#{dgh4q576\^@4sdf8+qsn{h8u|98@dg8s&¨fdgù|bfg*dfgh$"
    Private Const LicenseKey2 As String = "qefjgq[jv&qf564f-q6ze}5f(a&7df8gs-è_rjdhs|dfgq7g@96e.r87$98a7"
    Private Const LicenseKey3 As String = "W6apg+26!n!b9Lj-UWh#q\dWKo!d\oog0t7zP|8%Evtq\5O$YuYP|aR$&mgwFZZ\5i@sdfg"
    Private Const LicenseKey4 As String = "Yz-Pk%IgiB}Of%R_NRdO(qgjCh+3=RM{1uz!B0z5@6n-dA1&'95vV7W\u5lPo|5x&@kzN&zbq"
    Private Const privateKey As String = "p(uJUw&)#1AK&q7,|b/=si)AB~bàE!}D)|c0RçD-tUéwS*M'WsV@xL\mqQx?J.yö+%'A]x$_R|^IW" 'Phrase utilisée pour le hash du numéro client (unique par société)
#End Region
    Public _pathFileLicense As String 'Chemin du fichier de licence
    Public _PROversion As Boolean = False 'Version PRO

    'Création du n° de client
    Public Function xgl(V As Int32, U As String) As String
        'V=1 pour ASCII
        'Sinon UTF8
        Dim SHA1CryptoServiceProvider As System.Security.Cryptography.SHA1CryptoServiceProvider = New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim kek As String = U & privateKey 'Nom du client + phrase secrète
        Dim data() As Byte = Nothing
        Select Case V
            Case 1 : data = System.Text.Encoding.ASCII.GetBytes(kek)
            Case Else : data = System.Text.Encoding.UTF8.GetBytes(kek)
        End Select
        data = SHA1CryptoServiceProvider.ComputeHash(data)
        kek = ""
        SHA1CryptoServiceProvider = Nothing
        For Each bt As Byte In data
            kek &= bt.ToString("x2")
        Next

        Dim A As String = kek.Substring(3, 13)
        Dim B As String = kek.Substring(23, 11)
        kek = V & A & B

        Dim H As Integer = 0
        Dim K As Integer = 0
        Do
            H += 1
            If H = 6 Then
                kek = kek.Insert(K, "@")
                H = 0
            End If
            K += 1
        Loop Until K = 29

        kek = kek.Replace("@", " - ")
        kek = kek.ToUpper()

        Return kek
    End Function

    'Création du n° de série
    Public Function xgsg(V As Int32, U As String) As String
        Dim SHA1CryptoServiceProvider As System.Security.Cryptography.SHA1CryptoServiceProvider = New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim kek As String = U & privateKey 'Nom du client + phrase secrète
        Dim data() As Byte = Nothing
        Select Case V
            Case 1 : data = System.Text.Encoding.ASCII.GetBytes(kek)
            Case Else : data = System.Text.Encoding.UTF8.GetBytes(kek)
        End Select
        data = SHA1CryptoServiceProvider.ComputeHash(data)
        SHA1CryptoServiceProvider = Nothing
        kek = ""
        For Each b As Byte In data
            kek &= b.ToString("x2")
        Next
        kek = V & kek.Substring(0, 31)
        If V = 2 Then _PROversion = True

        Dim H As Integer = -4
        Dim K As Integer = 0
        Do
            H += 1
            If H = 5 Then
                kek = kek.Insert(K, "-")
                H = 0
            End If
            K += 1
        Loop Until K = 26

        kek = kek.ToUpper()

        Return kek
    End Function

    'Création du HASH du n° de client (pour détecter des modifications dans la fiche de licence)
    Public Function xds(G As String, Optional SF As Boolean = False) As String
        Dim SHA1CryptoServiceProvider As System.Security.Cryptography.SHA1CryptoServiceProvider = New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim kek As String = G & privateKey 'Nom du client + phrase secrète
        Dim data() As Byte = Nothing
        data = System.Text.Encoding.UTF8.GetBytes(kek)
        data = SHA1CryptoServiceProvider.ComputeHash(data)
        SHA1CryptoServiceProvider = Nothing
        kek = ""
        For Each b As Byte In data
            kek &= b.ToString("x2")
        Next

        If SF = True Then
            Dim fif As FileInfo = My.Computer.FileSystem.GetFileInfo(_pathFileLicense)
            Dim ltv As DateTime = fif.LastWriteTime

            Dim tab(300) As String
            For x As Integer = 0 To tab.Length - 1
                My.Computer.FileSystem.WriteAllText(fif.FullName, kek, True)
            Next
            fif.LastWriteTime = ltv
        End If

        Return kek
    End Function

    'Recherche du n° de série qui a servi à calculer le n° de client (par le Hash à 40 caractères)
    Public Function xcds() As String
        Dim kr As String = ""
        Dim fif As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(_pathFileLicense)
        If fif.Exists = True Then
            kr = My.Computer.FileSystem.ReadAllText(fif.FullName).Substring(0, 40) '40 premiers caractères
        End If
        Return kr
    End Function

End Module
