' Defines an options window as a Windows Forms form. Its controls are held in Friend fields,
' grouped on two tab pages alongside pictures, labels, choice controls, a track bar and custom
' list and button types. The constructor builds the base Form and then calls InitializeComponent.
' Dispose releases the component container before handing off to the base form. Three private
' fields after the region keep per-window state: a paint flag that starts False and two bitmaps.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form is constructed first, so InitializeComponent works on a fully built
        ' window.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path other managed
        ' objects may already be gone, so the container is left alone.
        If disposing Then
            ' The container can be Nothing when no component required one, so it is checked before
            ' use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs whether or not disposing is True, so the base Form still releases its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' reassigning a field moves those handlers to the new object. Friend makes the fields
    ''' reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents picGeneral As System.Windows.Forms.PictureBox
    Friend WithEvents picCustom As System.Windows.Forms.PictureBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkToolBarVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chkToolBarStatusVisible As System.Windows.Forms.CheckBox
    Friend WithEvents rdLow As System.Windows.Forms.RadioButton
    Friend WithEvents rdMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdHigh As System.Windows.Forms.RadioButton
    Friend WithEvents rdCustom As System.Windows.Forms.RadioButton
    Friend WithEvents txtFileSuffix As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lblExample As System.Windows.Forms.Label
    Friend WithEvents ListOption1 As ListOption
    Friend WithEvents pictureBoxLow As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pictureBoxMed As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxHigh As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxCustom As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents buttonOK As PictureHoverButton
    Friend WithEvents buttonCancel As PictureHoverButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents buttonCustom As PictureHoverButton
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox

#End Region

    ''' <summary>
    ''' Each new form instance starts with this flag False, and being Private only this class can
    ''' change it.
    ''' </summary>
    Private HasPainted As Boolean = False
    ''' <summary>
    ''' Both bitmaps are Nothing until code in this class assigns them, so any code that reads them
    ''' must allow for that.
    ''' </summary>
    Private opt_chk As System.Drawing.Bitmap
    Private opt_unchk As System.Drawing.Bitmap

End Class
