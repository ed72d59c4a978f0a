Public Class Events


    Public ActionsObriRa As New ActionsObriRa
    Public ActionsWord As New ActionsWord


    Public Sub RegisterEventsPowerPoint()

        Try
        Catch Ex As Exception
        End Try

    End Sub

    Public Sub UnRegisterEventsPowerPoint()
        Try
        Catch Ex As Exception
        End Try
    End Sub

    Public Sub RegisterEventsWord()
        Try

            Dim officeUIRef As OfficeUI = Connection.Init.OfficeUI
            officeUIRef = Nothing

        Catch Ex As Exception
        End Try

    End Sub

    Public Sub UnRegisterEventsWord()
        Try

            Dim officeUIRef As OfficeUI = Connection.Init.OfficeUI
            officeUIRef = Nothing

        Catch Ex As Exception
        End Try
    End Sub

    Public Sub RegisterEventsOutlook()
        Try

            ' Reads Connection.Init.OfficeUI only to drop it. A missing Connection or Init is
            ' swallowed by the empty Catch.
            Dim officeUIRef As OfficeUI = Connection.Init.OfficeUI
            officeUIRef = Nothing

        Catch Ex As Exception
        End Try

    End Sub


    Public Sub UnRegisterEventsOutlook()
        Try

            Dim officeUIRef As OfficeUI = Connection.Init.OfficeUI
            officeUIRef = Nothing

        Catch Ex As Exception
        End Try
    End Sub

End Class
