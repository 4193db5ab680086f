Imports System.Xml.Serialization

''' <summary>
''' Maps the root element of an add-on XML document for XmlSerializer; element and attribute names,
''' including the dotted ones, must match the XML exactly.
''' </summary>
<XmlRoot(ElementName:="SimBase.Document")>
Public Class SimBaseDocument
    <XmlElement(ElementName:="AddOn.Name")>
    Public Property AddOnName As String
    <XmlElement(ElementName:="AddOn.Description")>
    Public Property AddOnDescription As String
    <XmlElement(ElementName:="AddOn.Component")>
    Public Property AddOnComponent As List(Of AddOnComponent)
    <XmlAttribute(AttributeName:="Type")>
    Public Property Type As String
    <XmlAttribute(AttributeName:="version")>
    Public Property Version As String
    <XmlAttribute(AttributeName:="id")>
    Public Property Id As String
End Class

''' <summary>
''' One AddOn.Component entry; XmlFilteredReader filters on Category and Path and rewrites Path in
''' place.
''' </summary>
Public Class AddOnComponent
    <XmlElement(ElementName:="Category")>
    Public Property Category As String
    <XmlElement(ElementName:="Path")>
    Public Property Path As String
    <XmlElement(ElementName:="Name")>
    Public Property Name As String
    <XmlElement(ElementName:="Layer")>
    Public Property Layer As Integer
End Class
