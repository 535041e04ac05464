' Stand-in for the maker's library dllCommon_cj: reads and writes one node of an XML file.
Public Class claXmlOper
    Private zc_File As String

    Public Sub New(ByVal cFile As String)
        zc_File = cFile
    End Sub

    ''' <summary>The node's text, Nothing when the node is absent.</summary>
    Public Function GetNodeVal(ByVal cXPath As String) As String
        Dim oDoc As New Xml.XmlDocument
        oDoc.Load(zc_File)
        Dim oNode As Xml.XmlNode = oDoc.SelectSingleNode(cXPath)
        If oNode Is Nothing Then Return Nothing
        Return oNode.InnerText
    End Function

    ''' <summary>Sets the node's text and saves the file; with bAdd a missing node is created.</summary>
    Public Function ChangeNodeVal(ByVal cXPath As String, ByVal cVal As String, ByVal bAdd As Boolean) As Boolean
        Dim oDoc As New Xml.XmlDocument
        oDoc.Load(zc_File)
        Dim oNode As Xml.XmlNode = oDoc.SelectSingleNode(cXPath)
        If oNode Is Nothing Then
            If Not bAdd Then Return False
            Dim cParent As String = cXPath.Substring(0, cXPath.LastIndexOf("/"))
            Dim oParent As Xml.XmlNode = oDoc.SelectSingleNode(cParent)
            If oParent Is Nothing Then Return False
            oNode = oParent.AppendChild(oDoc.CreateElement(cXPath.Substring(cXPath.LastIndexOf("/") + 1)))
        End If
        oNode.InnerText = cVal
        oDoc.Save(zc_File)
        Return True
    End Function
End Class
