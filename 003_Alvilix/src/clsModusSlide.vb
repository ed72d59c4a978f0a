' Wraps one PowerPoint slide for processing. Prepare binds the slide and builds the shape wrapper,
' and Process runs the shape work while keeping slide animations out of its way. Before the shape
' work, each effect that has a shape, in the main and interactive sequences, is recorded with its
' shape's name and pointed at a zero-size holder rectangle. Afterwards each recorded effect is
' pointed back at the shape now carrying that name, and the holder is deleted. Prepare must run
' before Process, Complete or ExportAsImage, since they use the slide and wrapper it sets.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Public Class clsModusSlide
    Public PowerPointSlide As PowerPoint.Slide
    Public ModusShapes As New clsModusShapes
    ''' <summary>
    ''' One clsEffect per detached main-sequence effect, in sequence order; each Prepare starts it
    ''' empty again.
    ''' </summary>
    Private collSeqMainEffects As ArrayList
    ''' <summary>
    ''' One ArrayList per interactive sequence, each holding that sequence's clsEffect records in
    ''' the order the timeline enumerates them.
    ''' </summary>
    Private collSeqMultiTriggerEffects As ArrayList
    ''' <summary>
    ''' The same name is used to create the holder shape and to find it again for attaching and
    ''' deleting, so a real shape with this name on the slide would be confused with it.
    ''' </summary>
    Private Const m_EffectHolderName As String = "<ModusEffectHolder>"

    ''' <summary>
    ''' Replaces the shape wrapper and both effect lists so no state carries over from an earlier
    ''' slide; the result is whatever the wrapper's own Prepare reports.
    ''' </summary>
    Public Function Prepare(ByVal PowerPointSlide_in As PowerPoint.Slide) As Boolean
        PowerPointSlide = PowerPointSlide_in
        ModusShapes = New clsModusShapes
        collSeqMainEffects = New ArrayList
        collSeqMultiTriggerEffects = New ArrayList

        Return ModusShapes.Prepare(PowerPointSlide.Shapes)

    End Function

    Function ListPictureNames() As String
        Return (ModusShapes.ListPictureNames())
    End Function

    ''' <summary>
    ''' The result comes only from the shape processing. Attach runs first so effects no longer sit
    ''' on the shapes being changed, and reapply runs afterwards even when processing returns False.
    ''' </summary>
    Function Process() As Boolean

        AnimationAttach_XP()
        Process = ModusShapes.Process()
        AnimationReApply_XP()

    End Function

    Private Sub AnimationAttach_XP()
        'only does something if PPT version is 10 or later
        Dim nPowerPointVersion As Integer
        Dim objSequence As PowerPoint.Sequence
        Dim objEffectHolder As PowerPoint.Shape
        Dim collEffects As ArrayList

        ' AnimationReApply_XP applies the same version test, so effects are detached only when
        ' they will also be reattached.
        nPowerPointVersion = GetPowerPointVersion()
        If nPowerPointVersion < 10 Then Exit Sub

        'First add an Empty Holder shape to the Slide
        objEffectHolder = PowerPointSlide.Shapes.AddShape(MsoAutoShapeType.msoShapeRectangle, 0, 0, 0, 0)
        objEffectHolder.Name = m_EffectHolderName
        'Now step through each of the effects
        'Change the shape to our dummy shape.

        'Store the effects sequence and do the main sequence
        AttachEffects( _
            PowerPointSlide.TimeLine.MainSequence, _
                collSeqMainEffects)

        'see if there are any interactive triggers
        For Each objSequence In PowerPointSlide.TimeLine.InteractiveSequences
            collEffects = New ArrayList
            AttachEffects(objSequence, collEffects)
            collSeqMultiTriggerEffects.Add(collEffects)
        Next

    End Sub

    Private Sub AttachEffects( _
            ByRef objSequence As PowerPoint.Sequence, _
            ByRef collEffects As ArrayList)
        Dim objEffectHolder As PowerPoint.Shape
        Dim objEffect As PowerPoint.Effect
        Dim objClsEffect As clsEffect
        objEffectHolder = Me.ModusShapes.PowerPointShapes.Item(m_EffectHolderName)

        ' Effects with no shape are skipped and not recorded, so reattaching never touches them.
        For Each objEffect In objSequence
            If objEffect.Shape Is Nothing Then
                Continue For
            End If
            objClsEffect = New clsEffect
            garlador.Tracing.TraceInformation(Me, _
                objEffect.Shape.Name & ":  " & objEffect.DisplayName)

            objClsEffect.PowerPointEffect = objEffect
            ' The name is kept, not the shape object, because reattaching looks the shape up by
            ' name after processing.
            objClsEffect.ShapeName = objEffect.Shape.Name
            objClsEffect.Attach(objEffect)
            ' The effect is moved to the holder only after Attach, so clsEffect sees it while it
            ' is still on its original shape.
            objEffect.Shape = objEffectHolder
            collEffects.Add(objClsEffect)
        Next objEffect
    End Sub


    Private Sub ReAttachEffects( _
                  ByRef collEffects As ArrayList)
        Dim objClsEffect As clsEffect

        If collEffects Is Nothing Then Exit Sub

        For Each objClsEffect In collEffects
            'Could be shape or effect related
            On Error Resume Next
            objClsEffect.PowerPointEffect.Shape = Me.ModusShapes.PowerPointShapes.Item(objClsEffect.ShapeName)
            'We do background overview which needs a repeat call
            If objClsEffect.PowerPointEffect.EffectInformation.AnimateBackground = MsoTriState.msoTrue Then
                PowerPointSlide.TimeLine.MainSequence.ConvertToAnimateBackground(objClsEffect.PowerPointEffect, MsoTriState.msoFalse)
                PowerPointSlide.TimeLine.MainSequence.ConvertToAnimateBackground(objClsEffect.PowerPointEffect, MsoTriState.msoTrue)
            End If
            objClsEffect.Reapply(objClsEffect.PowerPointEffect)
            On Error GoTo 0
        Next
    End Sub

    Private Sub AnimationReApply_XP()

        'only does something if PPT version is 10 or later
        Dim collEffects As ArrayList
        Dim nPowerPointVersion As Integer
        nPowerPointVersion = GetPowerPointVersion()
        If nPowerPointVersion < 10 Then Exit Sub
        'First Mainsequence
        ReAttachEffects(collSeqMainEffects)
        If Not collSeqMultiTriggerEffects Is Nothing Then
            'Now Interacactive triggers
            For Each collEffects In collSeqMultiTriggerEffects
                ReAttachEffects(collEffects)
            Next
            On Error Resume Next
        End If

        ' The holder is deleted only after every recorded effect has been pointed back at its
        ' shape; it is found by the name AnimationAttach_XP gave it.
        Me.ModusShapes.PowerPointShapes.Item(m_EffectHolderName).Delete()
        On Error GoTo 0

    End Sub


    Public Function Complete() As Boolean
        Return (Me.ModusShapes.Complete())
    End Function

    Public Function ExportAsImage( _
        ByVal FullPath_in As String, _
        ByVal Width_in As Integer, _
        ByVal Height_in As Integer) As Boolean
        Dim objSlide As PowerPoint.Slide
        objSlide = PowerPointSlide
        ExportAsImage = False
        'Create the export as png at specified resolution
        On Error Resume Next 'Can fail - do nothing
        ' Deleting any earlier file first means the check below can succeed only on a file written
        ' by this export; Kill fails when no file exists, and Resume Next ignores that.
        Kill(FullPath_in)
        objSlide.Export( _
        FullPath_in, _
        "png", _
        Width_in, _
        Height_in)
        On Error GoTo 0

        ' Success is judged from the disk rather than from Export: the file must exist and hold at
        ' least one byte.
        If Dir(FullPath_in) <> "" AndAlso FileLen(FullPath_in) > 0 Then
            ExportAsImage = True
        Else
            ExportAsImage = False
        End If

    End Function
End Class
