' Compresses OpenDocument text and presentation files by unpacking the zip package into a
' temporary work folder, and recompressing each image found in a sized frame of content.xml as
' JPEG at the frame's size. The folder is then zipped back under the target name.
' InitializeFromFile must run before Process, since it sets the target path and creates the work
' folder. ProcessNodes walks content.xml recursively, ProcessFrame reads each frame's width and
' height for ProcessImage, and ProcessImage records renamed files in FileReplacements_.
' UpdateFileReplacements then rewrites those names in content.xml and the manifest, and Cleanup
' deletes the work folder.
Imports Leadtools.Codecs
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Xml

Namespace garlador

Partial Public Class OpenOffice2Processor
  Inherits DocumentProcessor

  ' Supported file extenions are ".odt" and ".odp"

  Private SourceFilename_ As String
  Private TargetFilename_ As String
  ''' <summary>
  ''' Temporary folder holding the unpacked package; every image path is resolved relative to it.
  ''' </summary>
  Private WorkFolder_ As String

  ''' <summary>
  ''' Maps each original image path to its new ".jpg" path, for use as text replacements.
  ''' </summary>
  Private FileReplacements_ As New Collections.Hashtable

  ' public preserves late bindings with  Activator.CreateInstance(t)
  Sub New()
  End Sub

  ''' <summary>
  ''' Each extension gets its own new instance; Add raises an error if the key is already in the
  ''' table.
  ''' </summary>
  Public Shared Sub RegisterProcessor(ByVal Hashtable_in As Collections.Hashtable)
    Hashtable_in.Add("odt", New OpenOffice2Processor)
    Hashtable_in.Add("odp", New OpenOffice2Processor)
  End Sub

  ''' <summary>
  ''' Loads one referenced image, resizes it to the frame size and saves it as JPEG; a renamed file
  ''' is recorded for the text replacements.
  ''' </summary>
  Private Sub ProcessImage(ByVal Node_in As XmlNode _
    , ByVal FrameWidth_in As String, ByVal FrameHeight_in As String)

    Dim ResampleImage As Boolean = False

    Dim xNode As XmlNode
    Dim Filename As String

    Dim Image As ImageObject = Nothing

    Try
      ' A node without an xlink:href attribute throws here and the image is skipped.
      xNode = Node_in.Attributes.GetNamedItem("xlink:href")
      Filename = xNode.Value
      Tracing.TraceDebug(Me, ResourceMessages.OO2p_ProImg_Procing & ":  " & Filename)
    Catch ex As Exception
      Exit Sub
    End Try

    ' A path that resolves outside the work folder is logged and never loaded or written.
    If Not IsInWorkFolder(Filename) Then
      Tracing.TraceError(Me, ResourceMessages.OO2p_ProImg_Unlod)
      Exit Sub
    End If

    Image = ImageObject.CreateImageObject
    ' A second reference to an image already converted from another format fails here, because the
    ' original was deleted, so the mapping recorded the first time covers both references.
    If Not Image.Load(WorkFolder_ & "\" & Filename) Then
      Tracing.TraceError(Me, ResourceMessages.OO2p_ProImg_Unlod)
      Exit Sub
    End If
    Tracing.TraceDebug(Me, ResourceMessages.OO2p_ProImg_UnlodDbg & ": " _
      & CStr(Image.Width) & "x" & CStr(Image.Height) & "x" & CStr(Image.Depth) & " " _
      & CStr(Image.WidthPPI) & "x" & CStr(Image.HeightPPI))

    ' The svg width and height strings are passed on unchanged.
    If Not Image.Resize(FrameWidth_in, FrameHeight_in) Then
      Tracing.TraceError(Me, ResourceMessages.OO2p_ProImg_UnRsz)
      Exit Sub
    End If

    ' everything is JPEGed 
    Dim FileToSave As String = Filename
    ' The comparison ignores case, so ".JPG" keeps its name, while ".png" or ".jpeg" are renamed,
    ' e.g. "Pictures/a.png" becomes "Pictures/a.jpg".
    If System.IO.Path.GetExtension(FileToSave).ToLower <> ".jpg" Then
      FileToSave = System.IO.Path.ChangeExtension(FileToSave, ".jpg")
      ResampleImage = True
    End If

    Tracing.TraceDebug(Me, ResourceMessages.OO2p_ProImg_SvingImg & ": " & FileToSave)
    If Not Image.SaveJPG(WorkFolder_ & "\" & FileToSave, 0.8) Then
      Tracing.TraceError(Me, ResourceMessages.OO2p_ProImg_UnSav)
    Else
      ' Only renamed images delete their original and add a mapping; a ".jpg" is overwritten in
      ' place.
      If ResampleImage Then
        ' Delete temp image and save for replacement
        System.IO.File.Delete(WorkFolder_ & "\" & Filename)
        FileReplacements_.Add(Filename, FileToSave)
      End If
    End If

    Image = Nothing
  End Sub

  ''' <summary>
  ''' Resolves both paths and compares them without regard to case. With folder "C:\t\wrk1",
  ''' "Pictures/x.png" passes while "../x.png" fails, and an invalid path returns False.
  ''' </summary>
  Private Function IsInWorkFolder(ByVal Filename_in As String) As Boolean
    Try
      Dim BasePath As String = System.IO.Path.GetFullPath(WorkFolder_)
      ' The trailing backslash stops a sibling such as "C:\t\wrk10" from passing the prefix test.
      If Not BasePath.EndsWith("\") Then BasePath = BasePath & "\"
      Dim FullPath As String = System.IO.Path.GetFullPath(WorkFolder_ & "\" & Filename_in)
      Return FullPath.ToLower().StartsWith(BasePath.ToLower())
    Catch ex As Exception
      Return False
    End Try
  End Function

  ''' <summary>
  ''' A frame missing either svg size is skipped whole; only its direct image children are
  ''' processed.
  ''' </summary>
  Private Sub ProcessFrame(ByVal Node_in As XmlNode)

    Dim FrameWidth As String
    Dim FrameHeight As String

    Try
      FrameWidth = Node_in.Attributes.GetNamedItem("svg:width").Value
      FrameHeight = Node_in.Attributes.GetNamedItem("svg:height").Value
      Tracing.TraceDebug(Me, ResourceMessages.OO2p_ProFrm_FondFrm & ":  " _
        & FrameWidth & " x " & FrameHeight)
    Catch ex As Exception
      Exit Sub
    End Try

    For Each xNode As XmlNode In Node_in.ChildNodes
      If xNode.LocalName = "image" Then ProcessImage(xNode, FrameWidth, FrameHeight)
    Next
  End Sub

  ''' <summary>
  ''' Only frame elements are handled; sizes come from the frame, not the image.
  ''' </summary>
  Private Sub ProcessElement(ByVal Node_in As XmlNode)
    ' OO2 converts to pixels and loses precision.
    ' In 1.1 draw:image elements contain their own widths and heights.

    If Node_in.LocalName = "frame" Then ProcessFrame(Node_in)
  End Sub

  ''' <summary>
  ''' Depth-first walk; children are visited whether or not the parent was processed.
  ''' </summary>
  Private Sub ProcessNodes(ByVal Nodes_in As XmlNodeList)
    For Each xNode As XmlNode In Nodes_in
      If xNode.NodeType = XmlNodeType.Element Then ProcessElement(xNode)
      If xNode.HasChildNodes Then ProcessNodes(xNode.ChildNodes)
    Next
  End Sub

  Public Overrides Function InitializeFromFile(ByVal Filename_in As String) As Boolean
    ' We get a file from the UI
    SourceFilename_ = Filename_in

    ' We create the target filename
    Dim TrgtFilename_, Extension As String
    Extension = New System.IO.FileInfo(SourceFilename_).Extension
    ' Strips the extension, including its dot, so the suffix goes before it, e.g. "a.odt" becomes
    ' "a" & suffix & ".odt".
    TrgtFilename_ = Filename_in.Substring(0, SourceFilename_.Length - Extension.Length)
    ' Put the suffix before the extension
    TargetFilename_ = TrgtFilename_ & TargetNameSuffix_ & Extension


    ' Extract to a temp folder
    WorkFolder_ = Util.MakeTempFolder(TempFolder_, "wrk")

    ' Clears any mappings left over from an earlier file on this reused instance.
    FileReplacements_.Clear()

    Return True
  End Function

  ''' <summary>
  ''' Applies every mapping as a plain text replace in content.xml and the manifest. Any other text
  ''' containing an old path changes too, and the function always returns True.
  ''' </summary>
  Private Function UpdateFileReplacements() As Boolean
    ' read file
    Dim sr As System.IO.StreamReader
    Dim content As String

    sr = System.IO.File.OpenText(WorkFolder_ & "\content.xml")
    content = sr.ReadToEnd
    sr.Close()
    sr = Nothing

    ' replace GIFs
    Dim S As String
    For Each S In FileReplacements_.Keys
      ' Replacement order follows the hashtable, so one old path that is a prefix of another could
      ' affect both.
      content = content.Replace(S, _
        CStr(FileReplacements_.Item(S)))
    Next

    ' write
    Dim sw As System.IO.StreamWriter
    sw = System.IO.File.CreateText(WorkFolder_ & "\content.xml")
    sw.Write(content)
    sw.Flush()
    sw.Close()

    ' the package manifest lists every picture by path as well
    Dim ManifestFile As String = WorkFolder_ & "\META-INF\manifest.xml"
    ' The manifest is optional; when it is missing, only content.xml is rewritten.
    If System.IO.File.Exists(ManifestFile) Then
      content = System.IO.File.ReadAllText(ManifestFile)
      For Each S In FileReplacements_.Keys
        content = content.Replace(S, CStr(FileReplacements_.Item(S)))
      Next
      System.IO.File.WriteAllText(ManifestFile, content)
    End If
    Return True
  End Function

  Public Overrides Function Process() As Boolean
    Tracing.TraceInformation(Me, ResourceMessages.OO2p_Pros_Open & ":  " & SourceFilename_)

    Dim fz As New FastZip()
    fz.ExtractZip(SourceFilename_, WorkFolder_, "")

    ' load document
    Dim XmlDoc As New XmlDocument
    XmlDoc.Load(WorkFolder_ & "\content.xml")

    ' Starting from the document's child nodes reaches the root element and everything below it.
    ProcessNodes(XmlDoc.ChildNodes)

    ' update xml file with changed names
    If Not UpdateFileReplacements() Then
      Tracing.TraceError(Me, ResourceMessages.OO2p_Pros_ErrReplc)
      Return False
    End If

    ' Save the compressed file
    Tracing.TraceInformation(Me, ResourceMessages.OO2p_Pros_Savng & ":  " & TargetFilename_)
    ' Zips the whole work folder recursively, including converted images and rewritten XML.
    fz.CreateZip(TargetFilename_, WorkFolder_, True, "")

    Tracing.TraceInformation(Me, ResourceMessages.OO2p_Pros_Fnshd)

    Return True

  End Function

  Public Overrides Sub Cleanup()
    SourceFilename_ = ""
    TargetFilename_ = ""

    ' Recursive delete; this throws if the folder is already gone, e.g. when Cleanup runs twice.
    System.IO.Directory.Delete(WorkFolder_, True)
    FileReplacements_.Clear()
  End Sub
End Class

End Namespace
