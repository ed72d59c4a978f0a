' Part of the PowerPoint stand-in: its own presentation file, a small XML document. One <presentation> holds the
' slide size, the masters (kind slide, title, notes, handout) and the slides; each holds its shapes, back to front,
' and a slide its animations (<main> and <interactive trigger="shape name"> sequences of <effect shape="name">).
' A shape keeps its geometry, fill and line, its text, and for a picture its bytes in base64; a group its members.
Imports System.Globalization
Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    Friend Module PresentationFile

        Friend Sub Load(ByVal Pres As Presentation, ByVal FileName As String)
            Dim Root As XElement
            Try
                ' A .pptx package, which PowerPoint opens, is not XML, so it fails here with an
                ' IOException; this stub reads only its own XML format.
                Root = XDocument.Load(FileName).Root
            Catch ex As Xml.XmlException
                Throw New IOException("'" & FileName & "' is not a presentation file.", ex)
            End Try
            If Root.Name <> "presentation" Then Throw New IOException("'" & FileName & "' is not a presentation file.")
            Pres.PageSetup.Init(Number(Root, "slideWidth", 720), Number(Root, "slideHeight", 540), CInt(Number(Root, "slideSize", 1)))
            For Each Element As XElement In Root.Elements("master")
                Dim Master As New Master(Pres)
                Select Case CStr(Element.Attribute("kind"))
                    Case "title" : Pres.m_TitleMaster = Master
                    Case "notes" : Pres.m_NotesMaster = Master
                    Case "handout" : Pres.m_HandoutMaster = Master
                    Case Else : Pres.m_SlideMaster = Master
                End Select
                ReadShapes(Element, Master.Shapes)
            Next
            For Each Element As XElement In Root.Elements("slide")
                Dim Slide As New Slide(Pres)
                Slide.Layout = CType(Number(Element, "layout", PpSlideLayout.ppLayoutBlank), PpSlideLayout)
                ReadShapes(Element, Slide.Shapes)
                For Each Sequence As XElement In Element.Elements()
                    If Sequence.Name = "main" Then
                        ReadEffects(Sequence, Slide, Slide.TimeLine.MainSequence)
                    ElseIf Sequence.Name = "interactive" Then
                        Dim Interactive As New Sequence
                        Interactive.Trigger = CStr(Sequence.Attribute("trigger"))
                        Slide.TimeLine.InteractiveSequences.Items.Add(Interactive)
                        ReadEffects(Sequence, Slide, Interactive)
                    End If
                Next
                Pres.Slides.Items.Add(Slide)
            Next
        End Sub

        Friend Sub Save(ByVal Pres As Presentation, ByVal FileName As String, ByVal FileFormat As PpSaveAsFileType)
            ' Every format except ppSaveAsDefault throws here, whereas PowerPoint's SaveAs also
            ' writes other formats such as ppSaveAsPDF.
            If FileFormat <> PpSaveAsFileType.ppSaveAsDefault Then Throw New ArgumentException("The stand-in saves presentations in its own format only.")
            Dim Root As New XElement("presentation",
                New XAttribute("slideWidth", Pres.PageSetup.SlideWidth),
                New XAttribute("slideHeight", Pres.PageSetup.SlideHeight),
                New XAttribute("slideSize", CInt(Pres.PageSetup.SlideSize)))
            Root.Add(MasterElement("slide", Pres.m_SlideMaster))
            If Pres.m_TitleMaster IsNot Nothing Then Root.Add(MasterElement("title", Pres.m_TitleMaster))
            Root.Add(MasterElement("notes", Pres.m_NotesMaster))
            Root.Add(MasterElement("handout", Pres.m_HandoutMaster))
            For Each Slide As Slide In Pres.Slides.Items
                Dim Element As New XElement("slide", New XAttribute("layout", CInt(Slide.Layout)))
                For Each Item As Shape In Slide.Shapes.Items
                    Element.Add(ShapeElement(Item))
                Next
                Element.Add(SequenceElement(New XElement("main"), Slide.TimeLine.MainSequence))
                For Each Interactive As Sequence In Slide.TimeLine.InteractiveSequences.Items
                    Element.Add(SequenceElement(New XElement("interactive", New XAttribute("trigger", Interactive.Trigger)), Interactive))
                Next
                Root.Add(Element)
            Next
            Root.Save(FileName)
        End Sub

        Private Function MasterElement(ByVal Kind As String, ByVal Master As Master) As XElement
            Dim Element As New XElement("master", New XAttribute("kind", Kind))
            For Each Item As Shape In Master.Shapes.Items
                Element.Add(ShapeElement(Item))
            Next
            Return Element
        End Function

        Private Function ShapeElement(ByVal Item As Shape) As XElement
            Dim Element As New XElement("shape",
                New XAttribute("name", Item.Name), New XAttribute("type", CInt(Item.Type)),
                New XAttribute("autoShapeType", CInt(Item.AutoShapeType)),
                New XAttribute("left", Item.Left), New XAttribute("top", Item.Top),
                New XAttribute("width", Item.Width), New XAttribute("height", Item.Height),
                New XAttribute("rotation", Item.Rotation), New XAttribute("visible", CInt(Item.Visible)),
                New XElement("fill", New XAttribute("visible", CInt(Item.Fill.Visible)), New XAttribute("type", CInt(Item.Fill.Type)),
                             New XAttribute("color", Item.Fill.ForeColor.RGB), New XAttribute("transparency", Item.Fill.Transparency)),
                New XElement("line", New XAttribute("visible", CInt(Item.Line.Visible))))
            If Item.Text <> "" Then Element.Add(New XElement("text", Item.Text))
            If Item.PictureData IsNot Nothing Then
                Dim Format As PictureFormat = Item.PictureFormat
                Element.Add(New XElement("picture",
                    New XAttribute("cropLeft", Format.CropLeft), New XAttribute("colorType", CInt(Format.ColorType)),
                    New XAttribute("brightness", Format.Brightness), New XAttribute("contrast", Format.Contrast),
                    Convert.ToBase64String(Item.PictureData)))
            End If
            If Item.Type = MsoShapeType.msoPlaceholder Then
                Element.Add(New XElement("placeholder", New XAttribute("type", CInt(Item.PlaceholderFormat.Type))))
            End If
            If Item.Type = MsoShapeType.msoEmbeddedOLEObject OrElse Item.Type = MsoShapeType.msoLinkedOLEObject Then
                Element.Add(New XElement("ole", New XAttribute("progId", Item.OLEFormat.ProgID)))
            End If
            For Each Member As Shape In Item.Members
                Element.Add(ShapeElement(Member))
            Next
            Return Element
        End Function

        Private Function SequenceElement(ByVal Element As XElement, ByVal Sequence As Sequence) As XElement
            For Each Item As Effect In Sequence.Items
                Element.Add(New XElement("effect",
                    New XAttribute("shape", Item.Shape.Name), New XAttribute("type", Item.EffectType),
                    New XAttribute("exit", CInt(Item.Exit)), New XAttribute("paragraph", Item.Paragraph),
                    New XAttribute("animateBackground", CInt(Item.EffectInformation.AnimateBackground))))
            Next
            Return Element
        End Function

        Private Sub ReadShapes(ByVal Parent As XElement, ByVal Target As Shapes)
            For Each Element As XElement In Parent.Elements("shape")
                Target.Items.Add(ReadShape(Element, Target.Holder.Pres))
                Target.Items(Target.Items.Count - 1).Container = Target
            Next
        End Sub

        Private Function ReadShape(ByVal Element As XElement, ByVal Pres As Presentation) As Shape
            Dim Item As New Shape(Pres)
            Item.Init(CType(Number(Element, "type", MsoShapeType.msoAutoShape), MsoShapeType),
                      CType(Number(Element, "autoShapeType", MsoAutoShapeType.msoShapeMixed), MsoAutoShapeType),
                      Number(Element, "left", 0), Number(Element, "top", 0), Number(Element, "width", 0), Number(Element, "height", 0))
            Item.SetName(CStr(Element.Attribute("name")))
            Item.Rotation = Number(Element, "rotation", 0)
            Item.Visible = CType(Number(Element, "visible", MsoTriState.msoTrue), MsoTriState)
            Dim Fill As XElement = Element.Element("fill")
            If Fill IsNot Nothing Then
                Item.Fill.Init(CType(Number(Fill, "visible", 0), MsoTriState), CType(Number(Fill, "type", MsoFillType.msoFillSolid), MsoFillType),
                               CInt(Number(Fill, "color", &HFFFFFF)), Number(Fill, "transparency", 0))
            End If
            Dim Line As XElement = Element.Element("line")
            If Line IsNot Nothing Then Item.Line.Init(CType(Number(Line, "visible", 0), MsoTriState))
            If Element.Element("text") IsNot Nothing Then Item.Text = Element.Element("text").Value
            Dim Picture As XElement = Element.Element("picture")
            If Picture IsNot Nothing Then
                Item.PictureData = Convert.FromBase64String(Picture.Value)
                Item.PictureFormat.Init(Number(Picture, "cropLeft", 0), CInt(Number(Picture, "colorType", MsoPictureColorType.msoPictureAutomatic)),
                                        Number(Picture, "brightness", 0.5), Number(Picture, "contrast", 0.5))
            End If
            Dim Placeholder As XElement = Element.Element("placeholder")
            If Placeholder IsNot Nothing Then Item.PlaceholderFormat.Type = CType(Number(Placeholder, "type", PpPlaceholderType.ppPlaceholderObject), PpPlaceholderType)
            Dim Ole As XElement = Element.Element("ole")
            If Ole IsNot Nothing Then Item.OLEFormat.ProgID = CStr(Ole.Attribute("progId"))
            For Each Member As XElement In Element.Elements("shape")
                Item.Members.Add(ReadShape(Member, Pres))
            Next
            Return Item
        End Function

        Private Sub ReadEffects(ByVal Element As XElement, ByVal Slide As Slide, ByVal Target As Sequence)
            For Each Item As XElement In Element.Elements("effect")
                Dim Name As String = CStr(Item.Attribute("shape"))
                Dim Animated As Shape = Slide.Shapes.Items.Find(Function(s) s.Name = Name)
                If Animated Is Nothing Then Continue For
                Dim NewEffect As Effect = Target.Add(Animated, CInt(Number(Item, "type", 0)))
                NewEffect.Exit = CType(Number(Item, "exit", 0), MsoTriState)
                NewEffect.Paragraph = CInt(Number(Item, "paragraph", 0))
                NewEffect.EffectInformation.AnimateBackground = CType(Number(Item, "animateBackground", 0), MsoTriState)
            Next
        End Sub

        Private Function Number(ByVal Element As XElement, ByVal Name As String, ByVal DefaultValue As Single) As Single
            Dim Value As XAttribute = Element.Attribute(Name)
            If Value Is Nothing Then Return DefaultValue
            Return Single.Parse(Value.Value, CultureInfo.InvariantCulture)
        End Function

    End Module

End Namespace
