Module Register
    ''' <summary>
    ''' When IsTelraNixLogo is False, this returns True with no licensing check. Otherwise licensing
    ''' is initialized on first use. If initialization fails, the result is False with no message;
    ''' only a failed LicensingCheck shows one.
    ''' </summary>
    Public Function IsUserLicensed() As Boolean
        If IsTelraNixLogo() Then
            IsUserLicensed = False
            If Not IsPreventonInitialized Then
                InitializeLicensing()
            End If
            If Not IsPreventonInitialized Then
                Exit Function
            End If
            If clsLicensing.LicensingCheck Then
                IsUserLicensed = True
            Else
                IsUserLicensed = False
                MessageBox.Show("License registration failed to initialize. Please contact the vendor or visit our website for details.", "License Activaton")
            End If
        Else
            IsUserLicensed = True
            Exit Function
        End If
    End Function


    ''' <summary>
    ''' When IsTelraNixLogo is False, this returns True without creating clsLicensing or setting
    ''' IsPreventonInitialized.
    ''' </summary>
    Public Function InitializeLicensing() As Boolean
        If IsTelraNixLogo() Then
            clsLicensing = New ClpLicensing.LicensingCls
            If clsLicensing.LicensingInit(ReleaseVersion) Then
                InitializeLicensing = True
                IsPreventonInitialized = True
            Else
                InitializeLicensing = False
                IsPreventonInitialized = False
            End If
        Else
            InitializeLicensing = True
        End If
    End Function

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Public Function EndLicensing() As Boolean
        If IsTelraNixLogo() Then
            clsLicensing.LicensingEnd()
            EndLicensing = True
        Else
            EndLicensing = True
        End If
    End Function

End Module
