''' <summary>
''' Shows at most one of eight logo picture boxes, chosen on load by which version string IsVersion
''' accepts. There is no other state: each branch of the Load handler sets all eight Visible flags
''' explicitly, so the result does not depend on the designer's initial settings. Version 4.0.1, any
''' version with no branch, and any exception all leave every picture hidden.
''' </summary>
Public Class ctrlLogo

    ''' <summary>
    ''' InitializeComponent creates the picture boxes, so it must run before the Load handler can
    ''' touch them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The ElseIf chain is tested top to bottom and the first true condition wins, so a version
    ''' listed in two conditions would take the earlier branch. For example, if only
    ''' IsVersion("4.1.5") returns True, only PicBlitxBoxAnn ends up visible and the other seven are
    ''' hidden.
    ''' </summary>
    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Or is not short-circuiting, so IsVersion is called for every string in a condition
            ' even after one returns True. Switching to OrElse would skip those later calls.
            If IsVersion("4.2.1") Or IsVersion("4.2.2") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                picDellLogo.Visible = False
                PicRalveNor.Visible = True
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            ElseIf IsVersion("4.1.1") Or IsVersion("4.1.2") Or IsVersion("4.1.3") Or IsVersion("4.1.4") Then
                picBlueSqdAnn.Visible = True
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                picDellLogo.Visible = False
                PicRalveNor.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            ElseIf IsVersion("4.1.5") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = True
                picBTLogo.Visible = False
                picDellLogo.Visible = False
                PicRalveNor.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            ElseIf IsVersion("4.1.7") Or IsVersion("4.1.8") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                picDellLogo.Visible = False
                PicRalveNor.Visible = False
                picAvn417.Visible = True
                picSelleTor.Visible = False
                picSaturn.Visible = False
            ElseIf IsVersion("4.3.1") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = True
                picDellLogo.Visible = False
                PicRalveNor.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            ElseIf IsVersion("4.4.1") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                ' In this branch and several later ones, PicRalveNor is assigned before
                ' picDellLogo, unlike the first branches. Only the final value of each flag
                ' matters, so the order makes no difference.
                PicRalveNor.Visible = False
                picDellLogo.Visible = True
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            ElseIf IsVersion("4.5.1") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                PicRalveNor.Visible = False
                picDellLogo.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = True
                picSaturn.Visible = False
            ElseIf IsVersion("4.6.1") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                PicRalveNor.Visible = False
                picDellLogo.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = True
            ElseIf IsVersion("4.0.1") Then
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                picDellLogo.Visible = False
                PicRalveNor.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            Else
                picBlueSqdAnn.Visible = False
                PicBlitxBoxAnn.Visible = False
                picBTLogo.Visible = False
                PicRalveNor.Visible = False
                picDellLogo.Visible = False
                picAvn417.Visible = False
                picSelleTor.Visible = False
                picSaturn.Visible = False
            End If

        Catch objException As Exception
            ' An exception thrown part way through a branch could leave some flags already set.
            ' Hiding all eight here means the control never shows a partial selection.
            picBlueSqdAnn.Visible = False
            PicBlitxBoxAnn.Visible = False
            picBTLogo.Visible = False
            PicRalveNor.Visible = False
            picDellLogo.Visible = False
            picAvn417.Visible = False
            picSelleTor.Visible = False
            picSaturn.Visible = False
        End Try

    End Sub

End Class
