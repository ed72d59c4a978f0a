' Defines the construction, disposal and control fields of a Windows Forms form that holds a
' two-page tab control with radio buttons, check boxes, a text box, a track bar, image lists,
' picture boxes, labels and three hover buttons. Construction runs the base Form setup first and
' then the designer initialization. Disposal frees the designer's component container before
' handing off to the base form. Outside the designer region, the class keeps one per-instance
' Boolean flag and two bitmap references.
Imports System
Imports Microsoft.Win32
Imports Leadtools
Imports Leadtools.Codecs


Partial Public Class frmOptionsExt
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Base Form construction finishes before InitializeComponent runs, so the designer setup works
    ''' on a fully built form. Any code that touches the WithEvents fields must run after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, when disposing is True. On the
        ' finalizer path, disposing is False and managed objects may already be finalized, so they
        ' are not touched.
        If disposing Then
            ' The container can be Nothing when no designer component needed it, and this check
            ' avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs on both paths and comes after the container is released, so the
        ' form's handle and child controls are torn down last.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields. Assigning a new object
    ''' to a field moves its handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents buttonCustom As PictureHoverButton
    Friend WithEvents buttonCancel As PictureHoverButton
    Friend WithEvents buttonOK As PictureHoverButton
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxCustom As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxHigh As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxMed As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxLow As System.Windows.Forms.PictureBox
    Friend WithEvents txtFileSuffix As System.Windows.Forms.TextBox
    Friend WithEvents rdCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rdHigh As System.Windows.Forms.RadioButton
    Friend WithEvents rdMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdLow As System.Windows.Forms.RadioButton
    Friend WithEvents chkToolBarStatusVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chkToolBarVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblExample As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents picGeneral As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Unlike the other controls, this field's type comes from the Alvilix namespace rather than
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents ListOption1 As Alvilix.ListOption
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents picCustom As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label

#End Region


    ''' <summary>
    ''' Each form instance starts with this flag cleared, so a newly opened form never inherits a
    ''' True value from an earlier one.
    ''' </summary>
    Private HasPainted As Boolean = False

    ''' <summary>
    ''' Both bitmaps stay Nothing until something assigns them, so code that draws with them must
    ''' check for Nothing first.
    ''' </summary>
    Private opt_chk As System.Drawing.Bitmap
    Private opt_unchk As System.Drawing.Bitmap


End Class
