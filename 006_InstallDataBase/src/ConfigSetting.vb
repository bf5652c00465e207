Imports System.Xml

' 編輯應用程式組態檔: 在 appSettings 新增或更新一個 key/value (檔案或區段不存在時建立)。
Public Class ConfigSetting
	''' <summary>
	''' Returns True whenever it reaches the end; an unreadable file or a failed save throws instead
	''' of returning False.
	''' </summary>
	Public Function Generate(ByVal configFile As String, ByVal key As String, ByVal value As String) As Boolean
		Dim doc As New XmlDocument
		If File.Exists(configFile) Then
			doc.Load(configFile)
		Else
			doc.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><configuration />")
		End If
		Dim settings As XmlElement = CType(doc.DocumentElement.SelectSingleNode("appSettings"), XmlElement)
		If settings Is Nothing Then
			settings = doc.CreateElement("appSettings")
			doc.DocumentElement.AppendChild(settings)
		End If
		Dim item As XmlElement = Nothing
		' Every add is checked, so with duplicate keys the last match is the one updated. With no
		' match, a new add is appended, e.g. key "Db" on a missing file gives
		' configuration/appSettings/add key="Db".
		For Each node As XmlNode In settings.SelectNodes("add")
			If CType(node, XmlElement).GetAttribute("key") = key Then item = CType(node, XmlElement)
		Next
		If item Is Nothing Then
			item = doc.CreateElement("add")
			item.SetAttribute("key", key)
			settings.AppendChild(item)
		End If
		item.SetAttribute("value", value)
		doc.Save(configFile)
		Return True
	End Function
End Class
