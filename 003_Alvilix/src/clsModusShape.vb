' Records a PowerPoint shape's name and type, plus its AnimationSettings and ActionSettings when
' the version is VERSION_PPT2000. The settings go into a PropertyCollection under keys that follow
' the property path. Keys starting with "$" are flags marking which groups were captured, and
' AnimationReApply_2000 checks them before restoring each group. AnimationAttach_2000 must run
' first on the source shape. The reapply step then renames the target shape to the stored Name and
' writes the values back, skipping values that read as Nothing and settings that only apply to
' certain shape types.
Option Strict Off
Option Explicit On

Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

Public Class clsModusShape

    Public Name As String
    Public Parent As String
    Public ShapeType As Microsoft.Office.Core.MsoShapeType
    Public Shape As PowerPoint.Shape
    ''' <summary>
    ''' Keys mirror the path read, for example "AnimationSettings.EntryEffect" or
    ''' "ActionSettings(1).Run".
    ''' </summary>
    Public Properties As New PropertyCollection

    Public Sub AnimationAttach_2000(ByVal PowerPointShape_in As PowerPoint.Shape, ByVal ParentShapeName_in As String)

        Dim objAnimationSetting As PowerPoint.AnimationSettings
        Dim objActionSetting As PowerPoint.ActionSetting
        Dim lngPPVersion As Long
        Dim lngIterator As Long

        ' The identity fields are set before the version check, so on other versions only these
        ' four are filled and Properties stays empty.
        Name = PowerPointShape_in.Name
        Parent = ParentShapeName_in
        ShapeType = PowerPointShape_in.Type
        Shape = PowerPointShape_in

        lngPPVersion = GetPowerPointVersion()

        If lngPPVersion <> VERSION_PPT2000 Then
            Exit Sub
        End If

        ' No error handler is active in this method, so a property that fails to read raises to
        ' the caller and leaves Properties partly filled.
        If Not Shape.AnimationSettings Is Nothing Then
            objAnimationSetting = Shape.AnimationSettings
            Properties.Add("$HasAnimationSettings", True)
            Properties.Add("AnimationSettings.AdvanceMode", objAnimationSetting.AdvanceMode)
            Properties.Add("AnimationSettings.AdvanceTime", objAnimationSetting.AdvanceTime)
            Properties.Add("AnimationSettings.AfterEffect", objAnimationSetting.AfterEffect)
            Properties.Add("AnimationSettings.Animate", objAnimationSetting.Animate)
            Properties.Add("AnimationSettings.AnimateBackground", objAnimationSetting.AnimateBackground)
            Properties.Add("AnimationSettings.AnimateTextInReverse", objAnimationSetting.AnimateTextInReverse)
            Properties.Add("AnimationSettings.AnimationOrder", objAnimationSetting.AnimationOrder)
            Properties.Add("AnimationSettings.ChartUnitEffect", objAnimationSetting.ChartUnitEffect)
            Properties.Add("AnimationSettings.EntryEffect", objAnimationSetting.EntryEffect)
            ' PlaySettings are read for every shape here, but restored only for media shapes.
            Properties.Add("AnimationSettings.PlaySettings.ActionVerb", objAnimationSetting.PlaySettings.ActionVerb)
            Properties.Add("AnimationSettings.PlaySettings.HideWhileNotPlaying", objAnimationSetting.PlaySettings.HideWhileNotPlaying)
            Properties.Add("AnimationSettings.PlaySettings.LoopUntilStopped", objAnimationSetting.PlaySettings.LoopUntilStopped)
            Properties.Add("AnimationSettings.PlaySettings.PauseAnimation", objAnimationSetting.PlaySettings.PauseAnimation)
            Properties.Add("AnimationSettings.PlaySettings.PlayOnEntry", objAnimationSetting.PlaySettings.PlayOnEntry)
            Properties.Add("AnimationSettings.PlaySettings.RewindMovie", objAnimationSetting.PlaySettings.RewindMovie)
            Properties.Add("AnimationSettings.PlaySettings.StopAfterSlides", objAnimationSetting.PlaySettings.StopAfterSlides)
            Properties.Add("AnimationSettings.TextLevelEffect", objAnimationSetting.TextLevelEffect)
            Properties.Add("AnimationSettings.TextUnitEffect", objAnimationSetting.TextUnitEffect)

            objAnimationSetting = Nothing
        End If

        If Not Shape.ActionSettings Is Nothing Then
            Properties.Add("$ActionSettings", True)
            ' ppMouseClick and ppMouseOver are 1 and 2, so this captures two activations, matching
            ' the 1 To 2 loop in AnimationReApply_2000.
            For lngIterator = PowerPoint.PpMouseActivation.ppMouseClick To PowerPoint.PpMouseActivation.ppMouseOver
                objActionSetting = Shape.ActionSettings(lngIterator)
                ' A flag for each activation, which the reapply loop checks before restoring that
                ' index.
                Properties.Add("$ActionSettings(" & lngIterator & ")", True)
                Properties.Add("ActionSettings(" & lngIterator & ").Action", objActionSetting.Action)
                Properties.Add("ActionSettings(" & lngIterator & ").ActionVerb", objActionSetting.ActionVerb)
                Properties.Add("ActionSettings(" & lngIterator & ").AnimateAction", objActionSetting.AnimateAction)
                Properties.Add("ActionSettings(" & lngIterator & ").Run", objActionSetting.Run)
                Properties.Add("ActionSettings(" & lngIterator & ").ShowAndReturn", objActionSetting.ShowAndReturn)
                Properties.Add("ActionSettings(" & lngIterator & ").SlideShowName", objActionSetting.SlideShowName)
                objActionSetting = Nothing
            Next
        End If

    End Sub


    Public Sub AnimationReApply_2000(ByVal PowerPointShape_in As PowerPoint.Shape)

        Dim objAnimationSetting As PowerPoint.AnimationSettings
        Dim objActionSetting As PowerPoint.ActionSetting
        Dim lngPPVersion As Long
        Dim lngIterator As Integer

        ' The rename happens before the version check, so the target gets the stored Name on every
        ' version.
        Shape = PowerPointShape_in

        On Error Resume Next
        Shape.Name = Name
        ' A failed rename does not stop the method. It reports the current and stored names
        ' through the status call and continues.
        If Err.Number <> 0 Then
            baspublic.Connection.Init.OfficeUI.Status(ResourceMessages.MdsShp_AniRep2KStat1 & " " & Shape.Name & " " & ResourceMessages.MdsShp_AniRep2KStat2 & " " & Name)
        End If
        On Error GoTo 0

        lngPPVersion = GetPowerPointVersion()

        If lngPPVersion <> VERSION_PPT2000 Then
            Exit Sub
        End If

        ' Resume Next covers the whole animation block, so a failing assignment moves on to the
        ' next statement.
        On Error Resume Next
        If CBool(Properties.Item("$HasAnimationSettings")) Then
            objAnimationSetting = Shape.AnimationSettings
            ' The Nothing checks skip values that were not captured.
            If Not Properties.Item("AnimationSettings.AdvanceMode") Is Nothing Then
                objAnimationSetting.AdvanceMode = Properties.Item("AnimationSettings.AdvanceMode")
            End If
            If Not Properties.Item("AnimationSettings.AdvanceTime") Is Nothing Then
                objAnimationSetting.AdvanceTime = Properties.Item("AnimationSettings.AdvanceTime")
            End If
            If Not Properties.Item("AnimationSettings.AfterEffect") Is Nothing Then
                objAnimationSetting.AfterEffect = Properties.Item("AnimationSettings.AfterEffect")
            End If
            ' Animate and AnimateBackground are assigned without a Nothing check.
            objAnimationSetting.Animate = Properties.Item("AnimationSettings.Animate")
            objAnimationSetting.AnimateBackground = Properties.Item("AnimationSettings.AnimateBackground")
            If Not Properties.Item("AnimationSettings.AnimationOrder") Is Nothing Then
                objAnimationSetting.AnimationOrder = Properties.Item("AnimationSettings.AnimationOrder")
            End If
            If Not Properties.Item("AnimationSettings.ChartUnitEffect") Is Nothing Then
                ' ChartUnitEffect is restored only on chart shapes.
                If ShapeType = Office.MsoShapeType.msoChart Then
                    objAnimationSetting.ChartUnitEffect = Properties.Item("AnimationSettings.ChartUnitEffect")
                End If
            End If
            If Not Properties.Item("AnimationSettings.EntryEffect") Is Nothing Then
                objAnimationSetting.EntryEffect = Properties.Item("AnimationSettings.EntryEffect")
            End If
            ' PlaySettings are restored only on media shapes, although they were captured for all
            ' shapes.
            If ShapeType = Office.MsoShapeType.msoMedia Then
                If Not Properties.Item("AnimationSettings.PlaySettings.ActionVerb") Is Nothing Then
                    objAnimationSetting.PlaySettings.ActionVerb = Properties.Item("AnimationSettings.PlaySettings.ActionVerb")
                End If
                objAnimationSetting.PlaySettings.HideWhileNotPlaying = Properties.Item("AnimationSettings.PlaySettings.HideWhileNotPlaying")
                objAnimationSetting.PlaySettings.LoopUntilStopped = Properties.Item("AnimationSettings.PlaySettings.LoopUntilStopped")
                objAnimationSetting.PlaySettings.PauseAnimation = Properties.Item("AnimationSettings.PlaySettings.PauseAnimation")
                objAnimationSetting.PlaySettings.PlayOnEntry = Properties.Item("AnimationSettings.PlaySettings.PlayOnEntry")
                objAnimationSetting.PlaySettings.RewindMovie = Properties.Item("AnimationSettings.PlaySettings.RewindMovie")
                If Not Properties.Item("AnimationSettings.PlaySettings.StopAfterSlides") Is Nothing Then
                    objAnimationSetting.PlaySettings.StopAfterSlides = Properties.Item("AnimationSettings.PlaySettings.StopAfterSlides")
                End If
            End If
            ' Text effects are restored only on placeholders.
            If ShapeType = Office.MsoShapeType.msoPlaceholder Then
                If Not Properties.Item("AnimationSettings.TextLevelEffect") Is Nothing Then
                    objAnimationSetting.TextLevelEffect = Properties.Item("AnimationSettings.TextLevelEffect")
                End If
                If Not Properties.Item("AnimationSettings.TextUnitEffect") Is Nothing Then
                    objAnimationSetting.TextUnitEffect = Properties.Item("AnimationSettings.TextUnitEffect")
                End If
                objAnimationSetting.AnimateTextInReverse = Properties.Item("AnimationSettings.AnimateTextInReverse")
            End If
            objAnimationSetting = Nothing
        End If
        ' If a flag reads as Nothing, CBool gives False and that group is skipped.
        On Error GoTo 0

        ' Error suppression is off from here, so failures in the action settings block raise to
        ' the caller.
        If CBool(Properties.Item("$ActionSettings")) Then
            For lngIterator = 1 To 2
                If CBool(Properties.Item("$ActionSettings(" & lngIterator & ")")) Then
                    ' Action settings are restored only on autoshapes, groups and freeforms,
                    ' although they were captured for every shape type.
                    If ShapeType = Office.MsoShapeType.msoAutoShape Or ShapeType = Office.MsoShapeType.msoGroup Or ShapeType = Office.MsoShapeType.msoFreeform Then
                        objActionSetting = Shape.ActionSettings(lngIterator)
                        If Not Properties.Item("ActionSettings(" & lngIterator & ").Action") Is Nothing Then
                            objActionSetting.Action = Properties.Item("ActionSettings(" & lngIterator & ").Action")
                        End If
                        If Not Properties.Item("ActionSettings(" & lngIterator & ").ActionVerb") Is Nothing Then
                            objActionSetting.ActionVerb = Properties.Item("ActionSettings(" & lngIterator & ").ActionVerb")
                        End If
                        objActionSetting.AnimateAction = Properties.Item("ActionSettings(" & lngIterator & ").AnimateAction")
                        If Not Properties.Item("ActionSettings(" & lngIterator & ").Run") Is Nothing Then
                            objActionSetting.Run = Properties.Item("ActionSettings(" & lngIterator & ").Run")
                        End If
                        objActionSetting.ShowAndReturn = Properties.Item("ActionSettings(" & lngIterator & ").ShowAndReturn")
                        If Not Properties.Item("ActionSettings(" & lngIterator & ").SlideShowName") Is Nothing Then
                            objActionSetting.SlideShowName = Properties.Item("ActionSettings(" & lngIterator & ").SlideShowName")
                        End If
                        objActionSetting = Nothing
                    End If
                End If
            Next
        End If
        On Error GoTo 0

    End Sub


End Class
