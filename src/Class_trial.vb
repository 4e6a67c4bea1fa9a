' Checks a stored trial record against this machine by decrypting the record's first line and
' comparing it with a hash of drive C:'s volume label and a saved trial-settings value. EndTrial
' just holds a date set by callers.
Imports System.Security.Cryptography
Imports System.IO

Public Class Class_trial
    Dim valueOutTrial As DateTime

    ''' <summary>
    ''' The volume label of drive C: serves as the machine identifier.
    ''' </summary>
    Private Function returnSeriNumberPc() As String
        Dim ret As String = ""

        Dim driveName As String
        driveName = "C:\"
        Dim drive As New System.IO.DriveInfo(driveName)
        ret = drive.VolumeLabel
        Return ret
    End Function

    Private Property seriNumberPc() As String
        Get
            ' The integer hash leaves this String property as decimal text, and comparisons use
            ' that text.
            Return returnSeriNumberPc.GetHashCode
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Function returnMessageTrialStatus() As String
        Dim ret As String = ""
        Dim io As New Class_IOsettings
        Dim listReg As ClassTrialSettings = io.recoverTrialInfo()



        Dim cipher As New Class_cipher
        Dim CD As ClassCypherData = cipher.cypherFile(Class_Costants.secureFolder & KeyNames.TRIAL)
        If CD.fileCorrect = True Then
            Dim crittografato As String = ""
            Dim linee As String()
            Using fs As New StreamReader(Class_Costants.secureFolder & KeyNames.TRIAL)
                crittografato = fs.ReadToEnd()
                linee = crittografato.Split(vbNewLine)
            End Using
            ' Only the first pipe-separated field is decrypted; its plaintext is pipe-separated
            ' too, with field 2 holding the machine hash and field 4 the saved value.
            Dim rowTrial As String() = linee(0).Split("|")
            Dim row As String = cipher.decrypt(rowTrial(0))
            Dim rowTrial2 As String() = row.Split("|")
            ' An empty result means the record matches; the two error texts separate a bad file
            ' from mismatched data.
            If rowTrial2(2) = Me.seriNumberPc AndAlso rowTrial2(4) = listReg.camo Then
                ret = ""
            Else
                ret = "DATA-SIGNATURE-IS-BAD"
            End If
        Else
            ret = "SIGNATURE-IS-BAD"
        End If

        Return ret
    End Function

    Public Property EndTrial() As DateTime
        Get
            Return Me.valueOutTrial
        End Get
        Set(ByVal value As DateTime)
            Me.valueOutTrial = value
        End Set
    End Property
End Class
