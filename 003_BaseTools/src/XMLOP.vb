' Reads and writes small XML settings files whose entries are direct children of a single root
' element. Each method loads the whole file, or streams it in GetElements, with XmlResolver set to
' Nothing so no external resources are fetched. The lookups treat the document's second child node
' as the root and address entries by the XPath /root/name. ReadElement, EditElement and
' AppendElement normalise names the same way, so each finds what the others wrote. CreaXML
' produces the empty rooted file that AppendElement then extends.
Option Explicit On
Imports System.Xml
Public Class XMLOP
    Public Structure attributes
        Dim name As String
        Dim value As String
        ''' <summary>
        ''' An attribute counts as empty when its value is empty, whatever its name.
        ''' </summary>
        Function isEmpty() As Boolean
            If value <> "" Then isEmpty = False Else isEmpty = True
        End Function
    End Structure
    Public Structure element
        Dim name As String
        Dim attrib As List(Of attributes)
        Dim value As String
        ''' <summary>
        ''' An element with no name counts as null, as a default-constructed element would.
        ''' </summary>
        Function isNull() As Boolean
            If Me.name <> "" Then isNull = False Else isNull = True
        End Function
    End Structure
#Region "Leggi XML"

    ''' <summary>
    ''' Streams the file and returns one entry per reader node named name, in document order.
    ''' Because end tags carry the same name, an element with content yields two entries, while a
    ''' self-closing one yields one. attrib stays Nothing for nodes without attributes. value comes
    ''' from the reader node itself, so for an element node it is empty rather than the element's
    ''' text.
    ''' </summary>
    Public Shared Function GetElements(ByVal file As String, ByVal name As String) As List(Of element)
        Dim _listElements As New List(Of element)
        Dim reader As New XmlTextReader(file)
        reader.XmlResolver = Nothing
        While reader.Read
            If reader.Name = name Then
                Dim el As New element
                el.name = reader.Name
                el.value = reader.Value
                If reader.HasAttributes Then
                    el.attrib = New List(Of attributes)
                    Dim i As Integer = 0
                    Dim at As attributes
                    For i = 0 To reader.AttributeCount - 1
                        at = New attributes
                        ' Moving onto the attribute switches reader.Name and reader.Value to that
                        ' attribute, and the next Read continues from there to the following node.
                        reader.MoveToAttribute(i)
                        at.name = reader.Name
                        at.value = reader.Value
                        el.attrib.Add(at)
                    Next
                End If
                _listElements.Add(el)
            End If
        End While
        reader.Close()
        Return _listElements
    End Function
    ''' <summary>
    ''' Returns "" when the name is blank, the root is missing, the element is not a direct child of
    ''' the root, or the element lacks attribute attr. Unlike ReadElement, it uses the name as given
    ''' apart from trimming.
    ''' </summary>
    Public Shared Function ReadAttribute(ByVal file As String, ByVal elementName As String, ByVal attr As String) As String
        elementName = elementName.Trim
        If elementName = "" Then Return ""
        Dim xmldoc As New XmlDocument
        xmldoc.XmlResolver = Nothing
        xmldoc.Load(file)
        ' Item(1) assumes the XML declaration is the first child, so the root element is the
        ' second.
        If xmldoc.ChildNodes.Item(1) Is Nothing Then Return ""
        Dim xmlnode As XmlNode
        Dim path As String = "/" & xmldoc.ChildNodes.Item(1).Name & "/" & elementName
        xmlnode = xmldoc.SelectSingleNode(path)
        If xmlnode IsNot Nothing Then
            For i As Integer = 0 To xmlnode.Attributes.Count - 1
                If xmlnode.Attributes.Item(i).Name = attr Then
                    Return xmlnode.Attributes.Item(i).Value
                End If
            Next
        Else
            Return ""
        End If
        Return ""
    End Function
    Public Shared Function ReadElement(ByVal file As String, ByVal elementName As String) As String
        elementName = elementName.Trim
        If elementName = "" Then Return ""
        ' XML names cannot begin with a digit, so this repeats the renaming done on write: "3d"
        ' becomes "_3d", and "max size" becomes "max_size".
        If IsNumeric(elementName.Chars(0)) Then
            elementName = "_" & elementName
        End If
        elementName = elementName.Replace(" ", "_")
        Dim xmldoc As New XmlDocument
        xmldoc.XmlResolver = Nothing
        xmldoc.Load(file)
        If xmldoc.ChildNodes.Item(1) Is Nothing Then Return ""
        Dim xmlnode As XmlNode
        Dim path As String = "/" & xmldoc.ChildNodes.Item(1).Name & "/" & elementName
        xmlnode = xmldoc.SelectSingleNode(path)
        If xmlnode IsNot Nothing Then
            ' InnerText joins all nested text, trimmed of surrounding whitespace.
            Return xmlnode.InnerText.Trim
        Else
            Return ""
        End If
        Return ""
    End Function
#End Region
#Region "Scrivi XML"
    ''' <summary>
    ''' A missing entry is left alone and the file is not rewritten. elementName must be non-empty,
    ''' since its first character is read before any check.
    ''' </summary>
    Public Shared Sub EditElement(ByVal file As String, ByVal elementName As String, ByVal newText As String)
        Dim xmldoc As New XmlDocument
        xmldoc.XmlResolver = Nothing
        xmldoc.Load(file)
        If IsNumeric(elementName.Chars(0)) Then elementName = "_" & elementName
        elementName = elementName.Replace(" ", "_")
        If xmldoc.ChildNodes.Item(1) Is Nothing Then Exit Sub
        Dim xmlnode As XmlNode
        Dim path As String = "/" & xmldoc.ChildNodes.Item(1).Name & "/" & elementName
        xmlnode = xmldoc.SelectSingleNode(path)
        If xmlnode IsNot Nothing Then
            ' Assigning InnerText replaces any child nodes of the entry with a single text node.
            xmlnode.InnerText = newText
            xmldoc.Save(file)
        End If
    End Sub

    ''' <summary>
    ''' Adds a new last child of the root even when an entry with the same name exists, so
    ''' duplicates can arise, and ReadElement then returns the first. Any error, including a missing
    ''' file or an invalid name, makes it return False.
    ''' </summary>
    Public Shared Function AppendElement(ByVal file As String, ByVal elementName As String, ByVal value As Object) As Boolean
        On Error GoTo fine
        ' Non-string values are stored through their ToString form, so the Integer 42 becomes
        ' "42".
        If Not TypeOf value Is String Then value = value.ToString
        If IsNumeric(elementName.Chars(0)) Then elementName = "_" & elementName

        Dim doc As XmlDocument = New XmlDocument
        doc.XmlResolver = Nothing
        doc.Load(file)
        Dim nuovoElemento As XmlElement = doc.CreateElement(elementName.Replace(" ", "_"))
        nuovoElemento.InnerText = value
        doc.DocumentElement.AppendChild(nuovoElemento)
        doc.Save(file)
        Return True
fine:
        Return False
    End Function
    ''' <summary>
    ''' crea un xml
    ''' </summary>
    ''' <param name="file">  il file da creare</param>
    ''' <param name="nodoPadre">nodo padre del file xml E' il top.</param>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function CreaXML(ByVal file As String, ByVal nodoPadre As String) As Boolean
        ' An existing file at that path is overwritten, and any failure while creating or writing
        ' it is reported as False.
        On Error GoTo fine
        Dim textWriter As XmlTextWriter
        textWriter = New XmlTextWriter(file, Nothing)
        ' formatta il documento XML
        textWriter.Formatting = Formatting.Indented
        ' scrive l'inizializzazione
        textWriter.WriteStartDocument()
        ' imposta l'indentazione a 4 spazi
        textWriter.Indentation = 4
        ' scrive il nodo principale
        textWriter.WriteStartElement(nodoPadre.Replace(" ", "_"))
        ' chiude il nodo principale
        textWriter.WriteEndElement()
        ' chiude il file
        textWriter.Close()
        CreaXML = True
        Exit Function
fine:
        Return False
    End Function
#End Region
End Class
