#Region "Imports statements"

Option Strict On
Option Explicit On
Option Compare Binary

Imports System
Imports System.IO
Imports System.Xml.Serialization
Imports Alvilix.garlador
Imports System.Drawing.Imaging

#End Region

Namespace garlador
	''' <summary>
	''' Converts one image file to a JPEG copy beside it. RegisterProcessor puts one instance in the
	''' table for each extension an installed encoder reports.
	''' </summary>
	Public Class ImageProcessor
		Inherits DocumentProcessor
		Private SourceFilename_ As String
		Private TargetFilename_ As String
		Public Shared Sub RegisterProcessor(ByVal Hashtable_in As Hashtable)
			' get all extensions from dot net's built in image encoders.
			Dim All_codecs_ As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()
			For ImageCodecInfo_no_ As Integer = 0 To All_codecs_.Length - 1
				Dim all_Extensions_ As String = All_codecs_(ImageCodecInfo_no_).FilenameExtension
				Dim extensions As String() = all_Extensions_.Split(New Char() {";"c})
				For Each ext As String In extensions
					' Each pattern has the form "*.ext", so dropping two characters leaves the
					' bare extension, which is then lowercased: "*.JPG" becomes "jpg".
					ext = ext.Substring(2).ToLower()
					' Hashtable.Add throws on a key already present, so this must run once per
					' table and each extension may be listed by only one encoder.
					Hashtable_in.Add(ext, New ImageProcessor())
				Next
			Next
		End Sub

		Public Overrides Function InitializeFromFile(ByVal Filename_in As String) As Boolean
			SourceFilename_ = Filename_in
			Dim fi As New FileInfo(SourceFilename_)
			Dim extension_ As String = fi.Extension
			Dim NameWithoutExtension_ As String = Filename_in.Substring(0, SourceFilename_.Length - extension_.Length)
			' Example: "C:\in\scan.tif" with the default suffix gives
			' "C:\in\scan_ppd4Testing.jpg".
			TargetFilename_ = NameWithoutExtension_ + TargetNameSuffix_ + ".jpg"

			Return True
		End Function
		Public Overrides Function Process() As Boolean
			Tracing.TraceInformation(Me, ResourceMessages.ImgPrsor_Pros_Open & ": " & SourceFilename_)
			Dim IO As ImageObject = ImageObject.CreateImageObject
			Try
				If Not IO.Load(SourceFilename_) Then Return False
				If Not IO.SaveJPG(TargetFilename_, 0.8F) Then Return False
			Finally
				IO.Unload()
			End Try
			IO = Nothing
			Tracing.TraceInformation(Me, ResourceMessages.ImgPrsor_Pros_Fnsh)
			Return True
		End Function
		Public Overrides Sub Cleanup()
			SourceFilename_ = ""
			TargetFilename_ = ""
		End Sub
	End Class
	Public MustInherit Class DocumentProcessor
		' This target name suffix decides if the result files get an extra suffix, which is defined either in config file
		' or Directory.config. The purpose of this is that the result is only intended for evaluation in a development scenario.
		Protected TargetNameSuffix_ As String = ConfigGlobal.AppConfig("Document", "TargetNameSuffix", "_ppd4Testing")

		' the temp folder is the place where the temporary files are copied to for processing.
		' when not set explicitly, we look for the TEMP environment variable.
		Protected TempFolder_ As String = ConfigGlobal.AppConfig("Document", "TempFolder", "")

		Public MustOverride Function InitializeFromFile(ByVal Filename_in As String) As Boolean
		Public MustOverride Function Process() As Boolean
		Public MustOverride Sub Cleanup()

		Public Sub New()
			' Field initializers run before this body, so a configured folder wins.
			' GetEnvironmentVariable returns Nothing when TEMP is unset, and Nothing equals ""
			' here, so Util.GetTempPath is the last fallback.
			If TempFolder_ = "" Then
				TempFolder_ = System.Environment.GetEnvironmentVariable("TEMP")
				If TempFolder_ = "" Then
					TempFolder_ = Util.GetTempPath()
				End If
			End If

			' The folder is created up front, including any missing parent folders.
			If Not Directory.Exists(TempFolder_) Then Directory.CreateDirectory(TempFolder_)
		End Sub
	End Class

End Namespace
