Option Strict On
Option Explicit On

''' <summary>
''' The compression level picker of the compress dialog: one option each for the Low, Medium, High
''' and Custom profiles. ComressionLevel is the OPTION_BUTTONS value of the checked option, 0 when
''' none is checked; setting it checks the matching option (any other value checks none).
''' </summary>
Public Class CompressLevel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property ComressionLevel() As Integer
        Get
            If rdLow.Checked Then Return BasicCompression
            If rdMedium.Checked Then Return StandardCompression
            If rdHigh.Checked Then Return StrongCompression
            If rdCustom.Checked Then Return AdvancedCompression
            Return 0
        End Get
        Set(ByVal Value As Integer)
            rdLow.Checked = (Value = BasicCompression)
            rdMedium.Checked = (Value = StandardCompression)
            rdHigh.Checked = (Value = StrongCompression)
            rdCustom.Checked = (Value = AdvancedCompression)
        End Set
    End Property

    Private Sub CompressLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateDisplayTextOfCtrl()
    End Sub

    Public Sub PopulateDisplayTextOfCtrl()
        rdLow.Text = ResourceMessages.ctl_CmprsLvl_Low
        rdMedium.Text = ResourceMessages.ctl_CmprsLvl_Mdm
        rdHigh.Text = ResourceMessages.ctl_CmprsLvl_High
        rdCustom.Text = ResourceMessages.ctl_CmprsLvl_Cstm
    End Sub

End Class
