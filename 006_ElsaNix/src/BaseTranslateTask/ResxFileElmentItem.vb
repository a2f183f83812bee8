' Plain data holder that pairs an XmlNode with source and target content and language strings,
' which start empty.
Imports System.Xml

Namespace BaseTranslateTask
Public Class ResxFileElmentItem
  Public SContent As String = String.Empty
  Public XmlNode As XmlNode = Nothing
  Public TragetContent As String = String.Empty
  Public TragetLang As String = String.Empty
  Public SLang As String = String.Empty
End Class
End Namespace
