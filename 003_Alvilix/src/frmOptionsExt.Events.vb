' Event handlers and helpers for the options dialog. Load copies the global settings (file suffix,
' toolbar visibility, last compression choice) into the controls, and ValidateAndSaveOptions
' copies them back into the globals and the current compression object before INIWrite stores
' them. Picture boxes act as visual indicators for the radio buttons and checkboxes, so each
' handler that changes a choice also swaps their images from ImageList1 or ImageList2. OK closes
' the form only when validation succeeds, while Cancel closes it without saving.
Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports System.IntPtr


Partial Public Class frmOptionsExt
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the captions first, then loads each setting into its control. The order matters: the
    ''' title and example label set by PopulateDisplayTextOfCtrl are replaced further down.
    ''' </summary>
    Private Sub frmOptionsExt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateDisplayTextOfCtrl()
        Application.DoEvents()
        ' Replaces the caption PopulateDisplayTextOfCtrl just gave the form, so the window title
        ' carries the application title as a prefix.
        Me.Text = gsAppTitle & " " & ResourceMessages.frmOpt_Lod_Txt

        ' initialize filesuffix
        txtFileSuffix.Text = gsSuffix
        ' Assigning Text raises TextChanged only when the value differs, so the example label is
        ' rebuilt here explicitly.
        UpdateExample()

        ' initialize toolbar status
        If gsToolBarVisible Then
            chkToolBarVisible.Checked = True
        Else
            chkToolBarVisible.Checked = False
        End If

        If gsToolBarStatusVisible Then
            chkToolBarStatusVisible.Checked = True
        Else
            chkToolBarStatusVisible.Checked = False
        End If

        ' initialize standard compression state
        Select Case gsLastStandardCompression
            ' Setting Checked in code does not raise Click, so each branch calls the matching
            ' handler to paint the picture-box indicator. Any unrecognised stored value falls back
            ' to medium.
            Case OPTION_BUTTONS.OptLow
                rdLow.Checked = True       'Ok selects the last level of compression
                rdLow_Click(sender, e)
            Case OPTION_BUTTONS.optMedium
                rdMedium.Checked = True
                rdMedium_Click(sender, e)
            Case OPTION_BUTTONS.OptHigh
                rdHigh.Checked = True
                rdHigh_Click(sender, e)
            Case OPTION_BUTTONS.OptCustom
                rdCustom.Checked = True
                rdCustom_Click(sender, e)
            Case Else
                rdMedium.Checked = True
                rdMedium_Click(sender, e)
        End Select
        Dim lval As Integer
        ' A stored level of 0 or less puts the trackbar at 4, while a level of 3 shows as 3.
        ' TrackBar.Value throws if the number lies outside Minimum..Maximum, so stored levels must
        ' stay within that range.
        lval = CInt(objCurrStandardCompression.ImageCompressionLevel)
        If lval > 0 Then
            TrackBar1.Value = lval
        Else
            TrackBar1.Value = 4
        End If

        ' establish custom tab visibility...
        ' the following allows only the custom tab visible to the user...
        If objCurrStandardCompression.ShowCustomTabOnly Then
            ' In custom-only mode the custom radio is forced, the first tab page is removed and
            ' the defaults button starts enabled. Otherwise the button stays disabled until
            ' TabControl1_Click sees index 1.
            rdCustom.Checked = True
            rdCustom_Click(sender, e)
            TabControl1.TabPages.RemoveAt(0)
            buttonCustom.Enabled = True
        Else
            buttonCustom.Enabled = False
        End If

        ' In ImageList2, index 1 is the checked glyph and index 0 the unchecked one, the same
        ' pairing the checkbox and picture-box handlers use.
        If chkToolBarVisible.Checked = True Then
            PictureBox9.Image = ImageList2.Images(1)
        Else
            PictureBox9.Image = ImageList2.Images(0)
        End If

        If chkToolBarStatusVisible.Checked = True Then
            PictureBox10.Image = ImageList2.Images(1)
        Else
            PictureBox10.Image = ImageList2.Images(0)
        End If


    End Sub

    Private Sub picHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.Click
        ' Only tab indices 0 and 1 open the help finder; any other index does nothing.
        Select Case TabControl1.SelectedIndex
            Case 0,1 'general and custom options tabs
                gWinHelp.ShowFinder()
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the example label in step with every edit to the suffix.
    ''' </summary>
    Private Sub txtFileSuffix_Change() Handles txtFileSuffix.TextChanged
        UpdateExample()
    End Sub

    ''' <summary>
    ''' Returns False and leaves the dialog ready for correction when the suffix is too short.
    ''' Otherwise it copies every control into the globals and the compression object, calls
    ''' INIWrite and returns True. btnOk_Click relies on this result to decide whether to close.
    ''' </summary>
    Public Function ValidateAndSaveOptions() As Boolean
        Dim standardCompression As Integer
        Dim returnValue As Boolean = False

        Connection.Init.OfficeUI.Status(ResourceMessages.frmOpt_Vlidtng_msg)
        ' The suffix needs at least 4 characters after trimming: " ab " trims to "ab" (2) and
        ' fails, while "_min" (4) passes. The untrimmed text is what gets stored in gsSuffix.
        If Len(Trim(txtFileSuffix.Text)) < 4 Then
            Messager.ShowInformation(ResourceMessages.frmOpt_Vlidtng_msgBx1, ResourceMessages.frmOpt_Vlidtng_msgbx2)
            ' The first tab is selected only if it is still in the control, since Load can remove
            ' a page in custom-only mode. The whole suffix is then selected so the user can retype
            ' it.
            If TabControl1.TabPages.Contains(TabPage1) Then TabControl1.SelectedTab = TabPage1
            With txtFileSuffix
                .Focus()
                .SelectionStart = 0
                .SelectionLength = Len(txtFileSuffix.Text)
            End With
        Else
            Connection.Init.OfficeUI.Status(ResourceMessages.frmOpt_Vlidtng_svng)
            gsSuffix = txtFileSuffix.Text

            If chkToolBarVisible.Checked Then
                gsToolBarVisible = True
            Else
                gsToolBarVisible = False
            End If
            ' The add-in toolbar buttons follow the new setting at once only when running as an
            ' add-in; otherwise only the global changes, to be written by INIWrite.
            If Connection.IsCalledFromAddin Then
                Connection.Init.OfficeUI.cmdTBarToolBar.Visible = gsToolBarVisible
            End If

            If chkToolBarStatusVisible.Checked Then
                gsToolBarStatusVisible = True
            Else
                gsToolBarStatusVisible = False
            End If
            If Connection.IsCalledFromAddin Then
                Connection.Init.OfficeUI.cmdTBarStatus.Visible = gsToolBarStatusVisible
            End If

            ' Save standard compression radio button
            If rdLow.Checked Then
                ' Radios are tested from low to custom and the first checked one wins. If none is
                ' checked, the compression object and gsLastStandardCompression keep their
                ' previous values and only INIWrite runs.
                ChangeCurrCompressionLevel(OPTION_BUTTONS.OptLow)
                gsLastStandardCompression = OPTION_BUTTONS.OptLow
            ElseIf rdMedium.Checked Then
                ChangeCurrCompressionLevel(OPTION_BUTTONS.optMedium)
                gsLastStandardCompression = OPTION_BUTTONS.optMedium
            ElseIf rdHigh.Checked Then
                ChangeCurrCompressionLevel(OPTION_BUTTONS.OptHigh)
                gsLastStandardCompression = OPTION_BUTTONS.OptHigh
            ElseIf rdCustom.Checked Then


                ' The choices go into the custom profile, the one INIWrite stores.
                Call ChangeCurrCompressionLevel(OPTION_BUTTONS.OptCustom)
                ' Runs after ChangeCurrCompressionLevel, so the list control saves into the
                ' profile that call just made current.
                Call ListOption1.SaveSettings()

                standardCompression = TrackBar1.Value

                ' A trackbar at 0 is stored as level 1 (0 becomes 1, 6 stays 6) before the value
                ' is cast to COMPRESSION_LEVEL.
                If standardCompression < 1 Then
                    standardCompression = 1
                End If
                objCurrStandardCompression.ImageCompressionLevel = CType(standardCompression, COMPRESSION_LEVEL)
                objCurrStandardCompression.StandardCompression = 5
                gsLastStandardCompression = OPTION_BUTTONS.OptCustom
            End If
            ' Runs last, after every global and the compression object hold their new values, so
            ' the file receives the complete set.
            INIWrite()
            returnValue = True
        End If
        Return returnValue
    End Function

    ''' <summary>
    ''' Builds the sample sentence from a fixed name and extension, placing the suffix between them.
    ''' With suffix "_small" the label quotes 'MyPresentation.ppt' and then
    ''' 'MyPresentation_small.ppt', joined by the three resource texts.
    ''' </summary>
    Public Sub UpdateExample()
        Dim savefile As String
        Dim filesuffix As String
        savefile = "MyPresentation"
        filesuffix = ".ppt"

        lblExample.Text = ResourceMessages.frmOpt_UpdtEx_txt1 & " '" & savefile & filesuffix & "' " & ResourceMessages.frmOpt_UpdtEx_txt2 & " '" & savefile & txtFileSuffix.Text & filesuffix & "' " & ResourceMessages.frmOpt_UpdtEx_txt3
    End Sub
    ''' <summary>
    ''' Sets each control caption from ResourceMessages. Load then overwrites Me.Text and lblExample
    ''' after this call, so those two values here are only interim.
    ''' </summary>
    Public Sub PopulateDisplayTextOfCtrl()
        ' here we will retrieve the right display Text from the respective resource file acc. to the choosen locale before Load.

        TabPage1.Text = ResourceMessages.frmOpt_TbPg1_txt

        rdLow.Text = " " & ResourceMessages.frmOpt_CmprsLvl_Low
        rdMedium.Text = " " & ResourceMessages.frmOpt_CmprsLvl_Mdm
        rdHigh.Text = " " & ResourceMessages.frmOpt_CmprsLvl_High
        rdCustom.Text = " " & ResourceMessages.frmOpt_CmprsLvl_Cstm

        chkToolBarStatusVisible.Text = ResourceMessages.frmOpt_ChkTlBrSt_Vsbl

        chkToolBarVisible.Text = ResourceMessages.frmOpt_ChkTlBr_Vsbl
        lblExample.Text = ResourceMessages.frmOpt_lblEx_Txt & ":  "
        Label5.Text = ResourceMessages.frmOpt_lbl5_Txt
        Label4.Text = ResourceMessages.frmOpt_lbl4_Txt
        Label3.Text = ResourceMessages.frmOpt_lbl3_Txt
        Label2.Text = ResourceMessages.frmOpt_lbl2_Txt
        Label1.Text = ResourceMessages.frmOpt_lbl1_Txt

        TabPage2.Text = ResourceMessages.frmOpt_TbPg2_txt
        Label21.Text = ResourceMessages.frmOpt_lbl21_Txt
        Label18.Text = ResourceMessages.frmOpt_lbl18_Txt
        Label17.Text = ResourceMessages.frmOpt_lbl17_Txt
        Label16.Text = ResourceMessages.frmOpt_lbl16_Txt
        Label15.Text = ResourceMessages.frmOpt_lbl15_Txt
        Label14.Text = ResourceMessages.frmOpt_lbl14_Txt
        Label13.Text = ResourceMessages.frmOpt_lbl13_Txt
        Label12.Text = ResourceMessages.frmOpt_lbl12_Txt
        Label11.Text = ResourceMessages.frmOpt_lbl11_Txt
        Label10.Text = ResourceMessages.frmOpt_lbl10_Txt
        Label9.Text = ResourceMessages.frmOpt_lbl9_Txt
        Label8.Text = ResourceMessages.frmOpt_lbl8_Txt
        Label7.Text = ResourceMessages.frmOpt_lbl7_Txt
        Label27.Text = ResourceMessages.frmOpt_lbl27_Txt
        Label28.Text = ResourceMessages.frmOpt_lbl28_Txt
        Label29.Text = ResourceMessages.frmOpt_lbl29_Txt

        buttonCustom.Text = ResourceMessages.frmOpt_btnCstmDf_Txt
        buttonCancel.Text = ResourceMessages.frmOpt_btnCncl_Txt
        buttonOK.Text = ResourceMessages.frmOpt_btnOk_Txt

        Me.Text = ResourceMessages.frmOpt_Txt
    End Sub
    ''' <summary>
    ''' Switches to the tab at index 1 and resets the custom profile to its defaults, then refreshes
    ''' the list control and trackbar from it.
    ''' </summary>
    Private Sub btnCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCustom.Click
        If Not buttonCustom.Enabled Then Exit Sub
        If TabControl1.SelectedIndex <> 1 Then
            TabControl1.SelectedIndex = 1
        End If
        ' Must run before InitializeSettings and the trackbar read, because both take their values
        ' from the profile this call makes current.
        ChangeCurrCompressionLevel(OPTION_BUTTONS.OptCustomDefaults)
        ListOption1.InitializeSettings()
        TrackBar1.Value = CInt(objCurrStandardCompression.ImageCompressionLevel)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When validation fails the dialog stays open with the suffix selected; only a successful save
    ''' reaches Close.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonOK.Click
        Dim fBegin As frmBeginExt
        If ValidateAndSaveOptions() Then
            fBegin = New frmBeginExt
            If objCurrStandardCompression.ShowCustomTabOnly Then
                Select Case gsAlgorithmTactic
                    Case ALGORITHM_TACTIC.COMPRESSION_TACTIC_A
                        fBegin.RadioButton2.Checked = True
                    Case ALGORITHM_TACTIC.COMPRESSION_TACTIC_B
                        fBegin.RadioButton3.Checked = True
                End Select
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Choosing the tab at index 1 forces the custom radio and its indicator. The defaults button
    ''' is enabled only while that index is selected.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 1 Then
            rdCustom.Checked = True
            rdCustom_Click(sender, e)
        End If
        'btnDefaults only needs to work on the Custom Options tab
        If TabControl1.SelectedIndex = 1 Then
            buttonCustom.Enabled = True
        Else
            buttonCustom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each picture-box click paints its own box with the checked bitmap and the other three with
    ''' the unchecked one, then moves focus to the matching radio button. These handlers change only
    ''' the images and focus.
    ''' </summary>
    Private Sub pictureBoxLow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxLow.Click
        ' The checked and unchecked bitmaps are created from ImageList1 on first use and then
        ' shared by all eight indicator handlers.
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxLow.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxMed.Image = opt_unchk
        pictureBoxHigh.Image = opt_unchk
        pictureBoxCustom.Image = opt_unchk
        rdLow.Focus()
    End Sub

    Private Sub pictureBoxMed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxMed.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxMed.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxLow.Image = opt_unchk
        pictureBoxHigh.Image = opt_unchk
        pictureBoxCustom.Image = opt_unchk
        rdMedium.Focus()
    End Sub

    Private Sub pictureBoxHigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxHigh.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxHigh.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxMed.Image = opt_unchk
        pictureBoxLow.Image = opt_unchk
        pictureBoxCustom.Image = opt_unchk
        rdHigh.Focus()
    End Sub

    Private Sub pictureBoxCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxCustom.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxCustom.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxMed.Image = opt_unchk
        pictureBoxHigh.Image = opt_unchk
        pictureBoxLow.Image = opt_unchk
        rdCustom.Focus()
    End Sub

    ''' <summary>
    ''' Same image swap as the picture-box handlers but without moving focus. Load and
    ''' TabControl1_Click call these directly, because setting Checked in code does not fire Click.
    ''' </summary>
    Private Sub rdLow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdLow.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxLow.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxMed.Image = opt_unchk
        pictureBoxHigh.Image = opt_unchk
        pictureBoxCustom.Image = opt_unchk
    End Sub

    Private Sub rdMedium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdMedium.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxMed.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxLow.Image = opt_unchk
        pictureBoxHigh.Image = opt_unchk
        pictureBoxCustom.Image = opt_unchk
    End Sub

    Private Sub rdHigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdHigh.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxHigh.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxMed.Image = opt_unchk
        pictureBoxLow.Image = opt_unchk
        pictureBoxCustom.Image = opt_unchk
    End Sub

    Private Sub rdCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdCustom.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images(0))
        pictureBoxCustom.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images(1))
        pictureBoxMed.Image = opt_unchk
        pictureBoxHigh.Image = opt_unchk
        pictureBoxLow.Image = opt_unchk
    End Sub

    ''' <summary>
    ''' Shows the glyph matching the checkbox state after the user clicks it.
    ''' </summary>
    Private Sub chkToolBarVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToolBarVisible.Click
        If chkToolBarVisible.Checked = True Then
            PictureBox9.Image = ImageList2.Images(1)
        Else
            PictureBox9.Image = ImageList2.Images(0)
        End If
    End Sub

    ''' <summary>
    ''' Same glyph sync for the status-toolbar checkbox.
    ''' </summary>
    Private Sub chkToolBarStatusVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToolBarStatusVisible.Click
        If chkToolBarStatusVisible.Checked = True Then
            PictureBox10.Image = ImageList2.Images(1)
        Else
            PictureBox10.Image = ImageList2.Images(0)
        End If
    End Sub

    ''' <summary>
    ''' Lets the picture act as the checkbox: it flips Checked and paints the glyph itself, since
    ''' setting Checked in code does not raise the checkbox's Click handler. Focus then moves to the
    ''' checkbox.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        If chkToolBarStatusVisible.Checked = True Then
            PictureBox10.Image = ImageList2.Images(0)
            chkToolBarStatusVisible.Checked = False
        Else
            PictureBox10.Image = ImageList2.Images(1)
            chkToolBarStatusVisible.Checked = True
        End If
        chkToolBarStatusVisible.Focus()
    End Sub

    ''' <summary>
    ''' Same toggle for the toolbar checkbox: the glyph is painted here because the programmatic
    ''' Checked change does not reach chkToolBarVisible_Click.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        If chkToolBarVisible.Checked = True Then
            PictureBox9.Image = ImageList2.Images(0)
            chkToolBarVisible.Checked = False
        Else
            PictureBox9.Image = ImageList2.Images(1)
            chkToolBarVisible.Checked = True
        End If
        chkToolBarVisible.Focus()
    End Sub

End Class
