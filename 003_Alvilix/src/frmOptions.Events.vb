' Runs the options dialog that lets the user edit the file suffix, toolbar visibility and
' compression level. On load, captions are filled from ResourceMessages, then module-wide settings
' (gsSuffix, the two toolbar flags, gsLastStandardCompression and objCurrStandardCompression) are
' copied into the controls. Picture boxes act as the visible check marks for the radio buttons and
' check boxes; they share the bitmaps opt_chk and opt_unchk and the images in ImageList2. OK calls
' ValidateAndSaveOptions, which checks the suffix, writes every setting back to the same globals,
' applies the compression choice and persists everything through INIWrite. Cancel closes the
' dialog without touching any global.
Option Strict Off
Option Explicit On 

Partial Public Class frmOptions
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Order matters here: the captions are set first, so the title and lblExample text written by
	''' PopulateDisplayTextOfCtrl are then overwritten by the title line and UpdateExample below.
	''' </summary>
	Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
        'Set Desriptions and Lables to desired language
        PopulateDisplayTextOfCtrl()
		
        System.Windows.Forms.Application.DoEvents()
        
		Me.Text = gsAppTitle & " " & ResourceMessages.frmOpt_Lod_Txt
        
		With Me
            ' Assigning Text also raises TextChanged, so the example label is refreshed through
            ' txtFileSuffix_Change as well as by the direct call.
            .txtFileSuffix.Text = gsSuffix
            UpdateExample()
			If gsToolBarVisible = True Then
                .chkToolBarVisible.Checked = True
			Else
                .chkToolBarVisible.Checked = False
			End If
			If gsToolBarStatusVisible = True Then
                .chkToolBarStatusVisible.Checked = True
			Else
                .chkToolBarStatusVisible.Checked = False
			End If
            ' Setting Checked in code does not raise Click, so each case also calls the matching
            ' click handler to repaint the picture-box check marks. An unrecognised stored value
            ' falls back to medium.
            Select Case gsLastStandardCompression
            Case OPTION_BUTTONS.OptLow
                .rdLow.Checked = True
                .rdLow_Click(sender, e)
            Case OPTION_BUTTONS.optMedium
                .rdMedium.Checked = True
                .rdMedium_Click(sender, e)
            Case OPTION_BUTTONS.OptHigh
                .rdHigh.Checked = True
                .rdHigh_Click(sender, e)
            Case OPTION_BUTTONS.OptCustom
                .rdCustom.Checked = True
                .rdCustom_Click(sender, e)
            Case Else
                .rdMedium.Checked = True
                .rdMedium_Click(sender, e)
            End Select
			
			Dim lCurrStandLevel As Integer
            lCurrStandLevel = objCurrStandardCompression.ImageCompressionLevel
            ' A stored level of zero or less is treated as unset; for example 0 shows the track
            ' bar at 4.
            If lCurrStandLevel > 0 Then
                .TrackBar1.Value = lCurrStandLevel
            Else
                .TrackBar1.Value = 4
            End If
			
            ' In custom-only mode the first tab page is removed, so the custom page becomes the
            ' only page. This is also why ValidateAndSaveOptions tests whether TabPage1 is still
            ' present before selecting it.
            If objCurrStandardCompression.ShowCustomTabOnly Then
                .rdCustom.Checked = True
                .rdCustom_Click(sender, e)
                .TabControl1.TabPages.RemoveAt(0)
                .buttonCustom.Enabled = True
            Else
                .buttonCustom.Enabled = False
            End If
            ' ImageList2 index 1 is the checked picture and index 0 the unchecked one; the same
            ' mapping is used by the click handlers further down.
            If .chkToolBarVisible.Checked Then
                .PictureBox9.Image = ImageList2.Images(1)
			Else
                .PictureBox9.Image = ImageList2.Images(0)
			End If
            If .chkToolBarStatusVisible.Checked Then
                .PictureBox10.Image = ImageList2.Images(1)
			Else
                .PictureBox10.Image = ImageList2.Images(0)
			End If
		End With
	End Sub
	
	Private Sub picHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.Click
		With Me.TabControl1
			' Both tabs open the same finder; any other index does nothing.
			Select Case .SelectedIndex
				Case 0
					gWinHelp.ShowFinder()
				Case 1
					gWinHelp.ShowFinder()
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Keeps the sample file name in lblExample in step with every keystroke.
	''' </summary>
	Private Sub txtFileSuffix_Change() Handles txtFileSuffix.TextChanged
		Me.UpdateExample()
	End Sub
	
    Public Function ValidateAndSaveOptions() As Boolean
        'This function checks if the options are valid,
        'if yes it returns TRUE
        '       and saves the options in the registry
        'else it returns false
        '       and the system 'bells'
        '       and selects the tab,control holding the wrong information
        Dim iCustomCompression As Integer
        
        ' Starts as False, so every early exit reports failure to btnOk_Click and keeps the dialog
        ' open.
        ValidateAndSaveOptions = False
        
        baspublic.Connection.Init.OfficeUI.Status(ResourceMessages.frmOpt_Vlidtng_msg)
        
        'Check the filesuffix textbox
        If Len(Trim(Me.txtFileSuffix.Text)) < 4 Then
            ' The length is measured after trimming, so "_ab" (3 characters) is rejected, while "
            ' _abc " passes because its trimmed length is 4.
            Messager.ShowInformation(ResourceMessages.frmOpt_Vlidtng_msgBx1, ResourceMessages.frmOpt_Vlidtng_msgbx2)
            
            ' Brings the suffix field into view and selects its whole text, so the user can type a
            ' replacement at once.
            If Me.TabControl1.TabPages.Contains(Me.TabPage1) Then Me.TabControl1.SelectedTab = Me.TabPage1
            Me.txtFileSuffix.Focus()
            Me.txtFileSuffix.SelectionStart = 0
            Me.txtFileSuffix.SelectionLength = Len(Me.txtFileSuffix.Text)
            Exit Function
        Else
            baspublic.Connection.Init.OfficeUI.Status(ResourceMessages.frmOpt_Vlidtng_svng)
            
            ' The text is stored as typed, including any surrounding spaces that the length test
            ' ignored.
            gsSuffix = Me.txtFileSuffix.Text
            If Me.chkToolBarVisible.Checked Then
                gsToolBarVisible = True
            Else
                gsToolBarVisible = False
            End If
            
            ' The Office toolbar buttons are only touched when the dialog runs inside the add-in;
            ' otherwise only the global flag changes.
            If baspublic.Connection.IsCalledFromAddin Then
                baspublic.Connection.Init.OfficeUI.cmdTBarToolBar.Visible = gsToolBarVisible
            End If
            
            If Me.chkToolBarStatusVisible.Checked Then
                gsToolBarStatusVisible = True
            Else
                gsToolBarStatusVisible = False
            End If
            
            If baspublic.Connection.IsCalledFromAddin Then
                baspublic.Connection.Init.OfficeUI.cmdTBarStatus.Visible = gsToolBarStatusVisible
            End If
            
            'check what Compression level is wished
            If Me.rdLow.Checked Then
                'wish for a low level of compression
                ChangeCurrCompressionLevel(OPTION_BUTTONS.OptLow)
                ' The chosen button is remembered so the next load can restore the same radio
                ' selection.
                gsLastStandardCompression = OPTION_BUTTONS.OptLow
            ElseIf Me.rdMedium.Checked Then
                ChangeCurrCompressionLevel(OPTION_BUTTONS.optMedium)
                gsLastStandardCompression = OPTION_BUTTONS.optMedium
            ElseIf Me.rdHigh.Checked Then
                ChangeCurrCompressionLevel(OPTION_BUTTONS.OptHigh)
                gsLastStandardCompression = OPTION_BUTTONS.OptHigh
            ElseIf Me.rdCustom.Checked Then
                'call the owner draw treeview object
                'and call the save Custom method
                ' The choices go into the custom profile, the one INIWrite stores.
                ChangeCurrCompressionLevel(OPTION_BUTTONS.OptCustom)
                ' The list control writes its own custom choices before the image level and
                ' StandardCompression are set on the shared compression object.
                Me.ListOption1.SaveSettings()
                
                iCustomCompression = Me.TrackBar1.Value
                
                ' A track bar value below 1 is raised to 1; for example 0 is stored as 1.
                If iCustomCompression < 1 Then
                    iCustomCompression = 1
                End If
                
                objCurrStandardCompression.ImageCompressionLevel = iCustomCompression
                
                ' Only the custom branch assigns StandardCompression here, with the fixed value 5.
                objCurrStandardCompression.StandardCompression = 5
                gsLastStandardCompression = OPTION_BUTTONS.OptCustom
            End If
            
            ' Runs only after all globals above are updated, so it persists the values just chosen
            ' rather than the old ones.
            INIWrite()
            
            ValidateAndSaveOptions = True
        End If
    End Function
	
	''' <summary>
	''' Shows the effect of the suffix on a fixed sample name: with suffix "_small" the label names
	''' 'MyPresentation.ppt' and 'MyPresentation_small.ppt'. The suffix goes between the base name
	''' and the extension.
	''' </summary>
	Public Sub UpdateExample()
		Dim sFile As String
		Dim sSuffix As String
		
		sFile = "MyPresentation"
		sSuffix = ".ppt"
		
        Me.lblExample.Text = ResourceMessages.frmOpt_UpdtEx_txt1 & " '" & sFile & sSuffix & "' " & ResourceMessages.frmOpt_UpdtEx_txt2 & " '" & sFile & Me.txtFileSuffix.Text & sSuffix & "' " & ResourceMessages.frmOpt_UpdtEx_txt3
	End Sub
	
	''' <summary>
	''' Reads every visible caption from ResourceMessages, so the dialog follows the language of the
	''' resources.
	''' </summary>
	Public Sub PopulateDisplayTextOfCtrl()
		With Me
			
            .TabPage1.Text = ResourceMessages.frmOpt_TbPg1_txt
			
			' The leading space separates each caption from its picture-box check mark.
			.rdLow.Text = " " & ResourceMessages.frmOpt_CmprsLvl_Low
            .rdMedium.Text = " " & ResourceMessages.frmOpt_CmprsLvl_Mdm
            .rdHigh.Text = " " & ResourceMessages.frmOpt_CmprsLvl_High
            .rdCustom.Text = " " & ResourceMessages.frmOpt_CmprsLvl_Cstm
			
            .chkToolBarStatusVisible.Text = ResourceMessages.frmOpt_ChkTlBrSt_Vsbl
            .chkToolBarVisible.Text = ResourceMessages.frmOpt_ChkTlBr_Vsbl
            ' A placeholder only; UpdateExample replaces it with the full example text.
            .lblExample.Text = ResourceMessages.frmOpt_lblEx_Txt & ": " & (" ")
            
            .Label5.Text = ResourceMessages.frmOpt_lbl5_Txt
            .Label4.Text = ResourceMessages.frmOpt_lbl4_Txt
            .Label3.Text = ResourceMessages.frmOpt_lbl3_Txt
            .Label2.Text = ResourceMessages.frmOpt_lbl2_Txt
            .Label1.Text = ResourceMessages.frmOpt_lbl1_Txt
            
            .TabPage2.Text = ResourceMessages.frmOpt_TbPg2_txt
            .Label21.Text = ResourceMessages.frmOpt_lbl21_Txt
            .Label18.Text = ResourceMessages.frmOpt_lbl18_Txt
            .Label17.Text = ResourceMessages.frmOpt_lbl17_Txt
            .Label16.Text = ResourceMessages.frmOpt_lbl16_Txt
            .Label15.Text = ResourceMessages.frmOpt_lbl15_Txt
            .Label14.Text = ResourceMessages.frmOpt_lbl14_Txt
            .Label13.Text = ResourceMessages.frmOpt_lbl13_Txt
            .Label12.Text = ResourceMessages.frmOpt_lbl12_Txt
            .Label11.Text = ResourceMessages.frmOpt_lbl11_Txt
            .Label10.Text = ResourceMessages.frmOpt_lbl10_Txt
            .Label9.Text = ResourceMessages.frmOpt_lbl9_Txt
            .Label8.Text = ResourceMessages.frmOpt_lbl8_Txt
            .Label7.Text = ResourceMessages.frmOpt_lbl7_Txt
            .Label27.Text = ResourceMessages.frmOpt_lbl27_Txt
            .Label28.Text = ResourceMessages.frmOpt_lbl28_Txt
            .Label29.Text = ResourceMessages.frmOpt_lbl29_Txt
			
            .buttonCustom.Text = ResourceMessages.frmOpt_btnCstmDf_Txt
            .buttonCancel.Text = ResourceMessages.frmOpt_btnCncl_Txt
            .buttonOK.Text = ResourceMessages.frmOpt_btnOk_Txt
			
            .Text = ResourceMessages.frmOpt_Txt
		End With
	End Sub
	
	''' <summary>
	''' The Enabled test stops the handler if it is reached while the button is disabled. The custom
	''' page is selected first so the restored defaults are visible.
	''' </summary>
	Private Sub btnCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCustom.Click
        If Not buttonCustom.Enabled Then Exit Sub
        If Me.TabControl1.SelectedIndex <> 1 Then
			Me.TabControl1.SelectedIndex = 1
		End If
		
		'restore the default custom settings
		Call ChangeCurrCompressionLevel(OPTION_BUTTONS.OptCustomDefaults)
		
		'update the display
        Me.ListOption1.InitializeSettings()
        Me.TrackBar1.Value = objCurrStandardCompression.ImageCompressionLevel
	End Sub
	
	''' <summary>
	''' Closes without validating or saving, so the globals keep their earlier values.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' The dialog closes only after validation and saving succeed; on failure it stays open with
	''' the suffix field selected.
	''' </summary>
	Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonOK.Click
		If ValidateAndSaveOptions Then
			Dim oFrmBegin As New frmBegin
			' In custom-only mode the matching frmBegin radio button is checked according to
			' gsAlgorithmTactic; other tactic values leave it unchanged.
			If objCurrStandardCompression.ShowCustomTabOnly Then
				Select Case gsAlgorithmTactic
					Case ALGORITHM_TACTIC.COMPRESSION_TACTIC_A
						oFrmBegin.RadioButton2.Checked = True
					Case ALGORITHM_TACTIC.COMPRESSION_TACTIC_B
						oFrmBegin.RadioButton3.Checked = True
				End Select
			End If
			Me.Close()
		End If
	End Sub
	
	Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Choosing the second tab selects the custom level. Setting Checked here does not raise
        ' rdCustom_Click, so it is called as well.
        If Me.TabControl1.SelectedIndex = 1 Then
            Me.rdCustom.Checked = True
            Me.rdCustom_Click(sender, e)
        End If
        ' The defaults button is enabled only while the second tab is selected.
        If Me.TabControl1.SelectedIndex = 1 Then
            Me.buttonCustom.Enabled = True
        Else
            Me.buttonCustom.Enabled = False
        End If
    End Sub
	
	''' <summary>
	''' Each picture box acts as a radio button's check mark. opt_chk and opt_unchk are created once
	''' from ImageList1 (index 0 checked, 1 unchecked) and then reused by all eight handlers. One
	''' opt_unchk bitmap is shown in three boxes at the same time.
	''' </summary>
	Private Sub pictureBoxLow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxLow.Click
		'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxLow.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxMed.Image = opt_unchk
		Me.pictureBoxHigh.Image = opt_unchk
		Me.pictureBoxCustom.Image = opt_unchk
        ' Moves focus to the radio button that this picture stands for.
        Me.rdLow.Focus()
    End Sub
	
	''' <summary>
	''' Same pattern as the low picture, with the medium box marked and focus moved to rdMedium.
	''' </summary>
	Private Sub pictureBoxMed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxMed.Click
		'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxMed.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxLow.Image = opt_unchk
		Me.pictureBoxHigh.Image = opt_unchk
		Me.pictureBoxCustom.Image = opt_unchk
        Me.rdMedium.Focus()
    End Sub
	
	''' <summary>
	''' Same pattern as the low picture, with the high box marked and focus moved to rdHigh.
	''' </summary>
	Private Sub pictureBoxHigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxHigh.Click
		'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxHigh.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxMed.Image = opt_unchk
		Me.pictureBoxLow.Image = opt_unchk
		Me.pictureBoxCustom.Image = opt_unchk
        Me.rdHigh.Focus()
    End Sub
	
	''' <summary>
	''' Same pattern as the low picture, with the custom box marked and focus moved to rdCustom.
	''' </summary>
	Private Sub pictureBoxCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxCustom.Click
		'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxCustom.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxMed.Image = opt_unchk
		Me.pictureBoxHigh.Image = opt_unchk
		Me.pictureBoxLow.Image = opt_unchk
        Me.rdCustom.Focus()
    End Sub
	
	''' <summary>
	''' Repaints the check marks for the low choice without moving focus. Load calls it directly
	''' because setting Checked in code does not raise Click.
	''' </summary>
	Private Sub rdLow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdLow.Click
        'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxLow.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxMed.Image = opt_unchk
		Me.pictureBoxHigh.Image = opt_unchk
		Me.pictureBoxCustom.Image = opt_unchk
	End Sub
	
	''' <summary>
	''' Marks the medium picture and clears the other three; it is also Load's fallback for unknown
	''' stored levels.
	''' </summary>
	Private Sub rdMedium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdMedium.Click
        'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxMed.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxLow.Image = opt_unchk
		Me.pictureBoxHigh.Image = opt_unchk
		Me.pictureBoxCustom.Image = opt_unchk
	End Sub
	
	''' <summary>
	''' Marks the high picture and clears the other three, using the shared bitmaps.
	''' </summary>
	Private Sub rdHigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdHigh.Click
        'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxHigh.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxMed.Image = opt_unchk
		Me.pictureBoxLow.Image = opt_unchk
		Me.pictureBoxCustom.Image = opt_unchk
	End Sub
	
	''' <summary>
	''' Marks the custom picture and clears the other three. Load and TabControl1_Click also call it
	''' after setting rdCustom.Checked in code.
	''' </summary>
	Private Sub rdCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdCustom.Click
        'check the compression level low option
		If opt_chk Is Nothing Then opt_chk = New System.Drawing.Bitmap(Me.ImageList1.Images(0))
		Me.pictureBoxCustom.Image = opt_chk
		
		If opt_unchk Is Nothing Then opt_unchk = New System.Drawing.Bitmap(Me.ImageList1.Images(1))
		Me.pictureBoxMed.Image = opt_unchk
		Me.pictureBoxHigh.Image = opt_unchk
		Me.pictureBoxLow.Image = opt_unchk
	End Sub
	
	''' <summary>
	''' Click fires after the check state has changed, so Checked already holds the new value when
	''' the image is chosen.
	''' </summary>
	Private Sub chkToolBarVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToolBarVisible.Click
		If Me.chkToolBarVisible.Checked Then
			Me.PictureBox9.Image = Me.ImageList2.Images(1)
		Else
			Me.PictureBox9.Image = Me.ImageList2.Images(0)
		End If
	End Sub
	
	Private Sub chkToolBarStatusVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToolBarStatusVisible.Click
		If Me.chkToolBarStatusVisible.Checked Then
			Me.PictureBox10.Image = Me.ImageList2.Images(1)
		Else
			Me.PictureBox10.Image = Me.ImageList2.Images(0)
		End If
	End Sub
	
	''' <summary>
	''' Clicking the picture flips the check box itself. The image is set here directly because
	''' changing Checked in code does not raise chkToolBarStatusVisible_Click.
	''' </summary>
	Private Sub PictureBox10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
		If Me.chkToolBarStatusVisible.Checked Then
			Me.PictureBox10.Image = Me.ImageList2.Images(0)
			Me.chkToolBarStatusVisible.Checked = False
		Else
			Me.PictureBox10.Image = Me.ImageList2.Images(1)
			Me.chkToolBarStatusVisible.Checked = True
		End If
        Me.chkToolBarStatusVisible.Focus()
		
	End Sub
	
	''' <summary>
	''' Mirrors PictureBox10_Click for the main toolbar check box, flipping its state and image and
	''' then focusing it.
	''' </summary>
	Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
		If Me.chkToolBarVisible.Checked Then
			Me.PictureBox9.Image = Me.ImageList2.Images(0)
			Me.chkToolBarVisible.Checked = False
		Else
			Me.PictureBox9.Image = Me.ImageList2.Images(1)
			Me.chkToolBarVisible.Checked = True
		End If
        Me.chkToolBarVisible.Focus()

    End Sub
End Class
