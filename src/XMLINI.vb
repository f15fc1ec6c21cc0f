Option Strict On
Option Explicit On

''' <summary>
''' Reads and writes AMPSmm.xml: a section is an element under the document's root, a key an
''' element under its section, and the value is the key's text.
''' </summary>
Public Class XMLINI
    Dim sFile As String = ""
    Dim xDoc As New Xml.XmlDocument

    Public Sub New()
    End Sub

    Public Sub New(ByVal path As String)
        sFile = path
        If IO.File.Exists(sFile) Then
            xDoc.Load(sFile)
        End If
    End Sub

    ''' <summary>
    ''' Example: "General/AccessPath" reads the AccessPath key of the General section; a missing
    ''' file or key gives sDefault.
    ''' </summary>
    Public Function GetSetting(ByVal sKey As String, ByVal sDefault As String) As String
        If xDoc.DocumentElement Is Nothing Then Return sDefault

        Dim node As Xml.XmlNode = xDoc.DocumentElement.SelectSingleNode(sKey)
        If node Is Nothing Then Return sDefault
        Return node.InnerText
    End Function

    Public Sub SaveSetting(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        ' Adds the root, the section and the key where they are missing.
        If xDoc.DocumentElement Is Nothing Then
            xDoc.AppendChild(xDoc.CreateElement("Settings"))
        End If

        Dim section As Xml.XmlNode = xDoc.DocumentElement.SelectSingleNode(sSection)
        If section Is Nothing Then
            section = xDoc.DocumentElement.AppendChild(xDoc.CreateElement(sSection))
        End If

        Dim key As Xml.XmlNode = section.SelectSingleNode(sKey)
        If key Is Nothing Then
            key = section.AppendChild(xDoc.CreateElement(sKey))
        End If
        key.InnerText = sValue
    End Sub

    Public Sub Commit()
        ' Writes the settings to the file given to New.
        xDoc.Save(sFile)
    End Sub
End Class
