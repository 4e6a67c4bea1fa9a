Imports WorkingTime.My

Public Class LicenceTests

    <Fact>
    Public Sub About_ShowsTitleVersionCopyrightAndIllegalCopy()
        Run(Sub()
                StartProgram()
                OnNextDialog(Sub(f)
                                 Assert.Equal("About WorkingTime", f.Text)
                                 Assert.Equal("Version 1.0.0.0", CType(Member(f, "LabelVersion"), Label).Text)
                                 Assert.Equal(MyProject.Application.Info.Copyright, CType(Member(f, "LabelCopy"), Label).Text)
                                 ' In this run the licence label reads ILLEGAL COPY.
                                 Assert.Equal("ILLEGAL COPY", CType(Member(f, "LabelLicenceName"), Label).Text)
                                 f.Close()
                             End Sub)
                MyProject.Forms.Form_projectManager.ToolBtn_about.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialStatus_SignatureIsBadWithOrWithoutATrialFile()
        ' Both files lie in the settings folder of Class_ROOTPATH.
        Dim trialFile As String = WorkingTime.Class_Costants.secureFolder & WorkingTime.KeyNames.TRIAL
        Dim settingsFile As String = New WorkingTime.Class_ROOTPATH().SettingsFilePath
        ' With no trial file yet, the status is already the bad-signature message.
        Assert.Equal("SIGNATURE-IS-BAD", New WorkingTime.Class_trial().returnMessageTrialStatus())
        Directory.CreateDirectory(WorkingTime.Class_Costants.secureFolder)
        Try
            ' This trial file holds only "x|y" and still fails the signature check.
            File.WriteAllText(trialFile, "x|y" & vbCrLf)
            Using writer As New StreamWriter(settingsFile)
                Dim settings As New WorkingTime.ClassTrialSettings With {.camo = "camo"}
                Call New Xml.Serialization.XmlSerializer(GetType(WorkingTime.ClassTrialSettings)).Serialize(writer, settings)
            End Using
            ' The settings file round-trips through XmlSerializer, so the camo value comes back as
            ' written.
            Assert.Equal("camo", New WorkingTime.Class_IOsettings().recoverTrialInfo().camo)
            Assert.Equal("SIGNATURE-IS-BAD", New WorkingTime.Class_trial().returnMessageTrialStatus())
        Finally
            ' Both files are removed, so later tests and later starts find none.
            File.Delete(trialFile)
            File.Delete(settingsFile)
        End Try
    End Sub

    <Fact>
    Public Sub LicenceKeys_HaveTheirFormsAndTheHashIsReadBackFromTheLicenceFile()
        ' Only the key's shape is checked: a leading 1, then five groups of five upper-case hex
        ' digits joined by " - ".
        Assert.Matches("^1[0-9A-F]{4}( - [0-9A-F]{5}){4}$", WorkingTime.WT.xgl(1, "ACME Ltd"))
        ' This key has the 8-4-4-4-12 hex shape of a GUID, again starting with 1.
        Assert.Matches("^1[0-9A-F]{7}(-[0-9A-F]{4}){3}-[0-9A-F]{12}$", WorkingTime.WT.xgsg(1, "ACME Ltd"))
        Dim hash As String = WorkingTime.WT.xds("ACME Ltd")
        ' xds gives 40 lower-case hex digits.
        Assert.Matches("^[0-9a-f]{40}$", hash)
        Assert.False(WorkingTime.WT._PROversion)

        Run(Sub()
                StartProgram()
                Dim licence As String = New WorkingTime.Class_ROOTPATH().LicensePath
                ' The manager's Load stores this path.
                Assert.Equal(licence, WorkingTime.WT._pathFileLicense)
                Directory.CreateDirectory(New WorkingTime.Class_ROOTPATH().SettingsPath)
                Dim written As New Date(2021, 6, 7, 8, 9, 10)
                File.WriteAllText(licence, "")
                ' A fixed past write time lets the test show that writing the hash leaves the
                ' file's time unchanged.
                File.SetLastWriteTime(licence, written)
                Try
                    ' With True, the hash goes into the licence file; xcds reads it back.
                    WorkingTime.WT.xds("ACME Ltd", True)
                    Assert.Equal(hash, WorkingTime.WT.xcds())
                    Assert.Equal(written, File.GetLastWriteTime(licence))
                Finally
                    File.Delete(licence)
                End Try
            End Sub)
    End Sub

End Class
