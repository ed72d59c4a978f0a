' Stand-in for CasperWizardNET, CrypKey's activation wizard that CkLicense.CkCasperWizard drives.
' It keeps the products and strings it is given, takes the other settings, but its wizard (Wizard3) refuses: with
' no registration server behind it, no serial number can be verified and no site key is issued.
Namespace CasperWizardNET

    Public Enum CWFlagsEnum
        cwfNone = 0
    End Enum

    Public Enum CWStringIDsEnum
        cwsNone = 0
    End Enum

    Public Class CasperPurchase
        Public strCurrency As String
        Public strURL As String
        Public strEmailAddress As String
        Public strEmailSubject As String
        Public strSiteKey As String = ""
    End Class

    Public Class CasperOptions
    End Class

    Public Class CasperOptions2
        Public bAcceptCreditCard As Boolean
        Public bAcceptSerialNumber As Boolean
        Public bSkipPurchaseSummary As Boolean
        Public nFlags As CWFlagsEnum
    End Class

    Public Class CasperFieldDefaults
        Private customInput(9) As String

        Public Function strCustomInput(ByVal index As Integer) As String
            Return customInput(index)
        End Function
    End Class

    Public Class CasperInputItem
    End Class

    Public Class CasperStrings
        Friend ReadOnly Texts As New Dictionary(Of CWStringIDsEnum, String)

        Public Sub strSetting(ByVal id As CWStringIDsEnum, ByVal text As String)
            Texts(id) = text
        End Sub
    End Class

    Public Class CasperPersonalRequiredBits
        Public AdditionalAddress As Integer
        Public Address As Integer
        Public City As Integer
        Public Company As Integer
        Public Country As Integer
        Public Fax As Integer
        Public FirstName As Integer
        Public LastName As Integer
        Public Phone As Integer
        Public PostalCode As Integer
        Public State As Integer
    End Class

    Public Class CasperWizard

        ' The code the caller reads as "serial number invalid".
        Private Const SerialNumberRefused As Integer = -10004

        Private ReadOnly products As New List(Of String)

        Public Function Initialize(ByVal sCasperDll As String) As Integer
            products.Clear()
            Return 0
        End Function

        Public Sub ClearProducts()
            products.Clear()
        End Sub

        Public Function AddProduct(ByVal sSiteCode As String, ByVal sId As String, ByVal sName As String, ByVal sPrice As String) As Integer
            products.Add(sSiteCode & vbTab & sId & vbTab & sName & vbTab & sPrice)
            Return 0
        End Function

        Public Function SetInputItems(ByVal i1 As CasperInputItem, ByVal i2 As CasperInputItem, ByVal i3 As CasperInputItem, ByVal i4 As CasperInputItem, ByVal i5 As CasperInputItem, ByVal i6 As CasperInputItem, ByVal i7 As CasperInputItem, ByVal i8 As CasperInputItem, ByVal i9 As CasperInputItem, ByVal i10 As CasperInputItem) As Integer
            Return 0
        End Function

        Public Sub CasperSetPersonalRequiredBits(ByVal bits As CasperPersonalRequiredBits)
        End Sub

        Public Function SetStrings(ByVal info As CasperStrings) As Integer
            Return 0
        End Function

        Public Function SetFieldDefaults(ByVal defaults As CasperFieldDefaults) As Integer
            Return 0
        End Function

        ' No serial number can be verified here, so the purchase gets no site key.
        Public Function Wizard3(ByVal hParent As Integer, ByVal purchase As CasperPurchase, ByVal options As CasperOptions2, ByVal bModal As Boolean, ByVal bCentre As Boolean) As Integer
            purchase.strSiteKey = ""
            Return SerialNumberRefused
        End Function

    End Class

End Namespace
