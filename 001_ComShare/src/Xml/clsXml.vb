' Keeps small values in an XML file laid out as Root, then a parent element, then named child
' elements that hold text. CREATE_XML writes a file containing only an empty Root. SAVE_XML,
' SELECT_XML and DELETE_XML each load the whole file from its path and work only on the direct
' children of Root. SAVE_XML and DELETE_XML then write the whole document back, so no state is
' kept between calls. The file must already exist and have a root element before the other three
' are called, and CREATE_XML provides that.
Imports System.Xml
Imports System.IO


Namespace Xml
Public Class clsXml

    ''' <summary>
    ''' Tạo mới một file XML 
    ''' </summary>
    Public Shared Sub CREATE_XML(ByVal StrPass As String, Optional ByRef StrName As String = Nothing)

        Dim xmlDoc As New XmlDocument()

        Dim strXml As String = ""
        strXml &= ("<?xml version='1.0' encoding='utf-8' ?> ")
        strXml &= ("<Root> ")
        strXml &= ("</Root> ")
        xmlDoc.LoadXml(strXml)

        Try
            ' Save replaces any existing file at StrPass, so calling this on a populated file
            ' discards everything in it.
            xmlDoc.Save(StrPass)
        Catch e As XmlException
            Throw
        End Try

    End Sub

    Public Shared Function SELECT_XML(ByVal StrPath As String, _
                                      ByVal Exe As String, _
                                      ByVal Element As String) As String
        Dim fs As FileStream
        Dim xmlDoc As XmlDocument
        Dim singleNode As XmlNode
        Dim element1 As XmlElement
        Try
            xmlDoc = New XmlDocument
            ' The file is opened for reading but shared for reading and writing, so another
            ' process that holds it open for writing does not block the load.
            fs = New FileStream(StrPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            xmlDoc.Load(fs)
            ' The default Item property returns the first child element of Root with the name Exe,
            ' and deeper elements with that name are not found. For example, with
            ' <Root><Db><Server>x</Server></Db></Root>, Exe "Db" and Element "Server" return x.
            element1 = xmlDoc.DocumentElement(Exe)
            If Not (IsNothing(element1)) Then

                For Each singleNode In element1.ChildNodes
                    If singleNode.Name = Element Then
                        Return singleNode.InnerText
                    End If
                Next

            End If
            ' An empty string comes back both when the parent is missing and when it has no child
            ' of that name, so callers cannot tell either case from a stored empty value.
            Return ""
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Lưu giá trị đủ một element (1 cái )
    ''' </summary>
    ''' <param name="XmlPath">Đường dẫn đến file xml</param>
    ''' <param name="Exe">Thẻ cha</param>
    ''' <param name="Element">Tên thẻ con</param>
    ''' <param name="Value">Giá trị thẻ con</param>
    Public Shared Sub SAVE_XML(ByVal XmlPath As String, _
                               ByVal Exe As String, _
                               ByVal Element As String, _
                               ByVal Value As String)
        Dim i As Integer
        Dim singleNode As XmlNode
        Dim xmlDoc As XmlDocument
        Dim element1 As XmlElement
        Dim owner As XmlElement
        Dim text1 As XmlText
        Dim elements As XmlNodeList
        Dim root As XmlNode
        Dim elem As XmlNode
        Dim item2 As XmlElement
        Try
            xmlDoc = New XmlDocument
            xmlDoc.Load(XmlPath)

            element1 = xmlDoc.DocumentElement.Item(Exe)
            ' The new child and its text node are built before the branch, so both paths insert
            ' the same node, and the DOM escapes the text when the file is saved.
            owner = xmlDoc.CreateElement(Element)
            text1 = xmlDoc.CreateTextNode(Value)
            owner.AppendChild(text1)
            root = xmlDoc.DocumentElement
            If Not (IsNothing(element1)) Then
                elements = xmlDoc.GetElementsByTagName(Exe)
                i = 0
                elem = elements.Item(i)
                If (elem.HasChildNodes) Then
                    ' Existing children with the same name are removed before the append, so the
                    ' parent keeps one entry for each name and the new value ends up last.
                    For Each singleNode In elem.ChildNodes
                        If singleNode.Name = Element Then
                            element1.RemoveChild(singleNode)
                        End If
                    Next
                End If
                elem = Nothing
                element1.AppendChild(owner)
            Else
                ' When there is no parent yet, a new Exe element wrapping the child is placed
                ' after Root's last child. If Root is empty, LastChild is Nothing and InsertAfter
                ' puts the new element at the start, which is then its only position.
                elem = xmlDoc.DocumentElement
                item2 = xmlDoc.CreateElement(Exe)
                item2.AppendChild(owner)
                elem.InsertAfter(item2, elem.LastChild)
            End If

            ' Every call reloads and rewrites the entire file, so the cost grows with the size of
            ' the file.
            xmlDoc.Save(XmlPath)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Shared Sub DELETE_XML(ByVal StrPath As String, _
                                 ByVal Exe As String, _
                                 ByVal Element As String)

        Dim singleNode As XmlNode
        Dim xmlDoc As XmlDocument
        Dim element1 As XmlElement
        Try
            xmlDoc = New XmlDocument
            xmlDoc.Load(StrPath)

            element1 = xmlDoc.DocumentElement.Item(Exe)
            If Not (IsNothing(element1)) Then


                ' Only the first matching child is removed, and Exit For also stops enumerating
                ' ChildNodes immediately after the collection changes.
                For Each singleNode In element1.ChildNodes
                    If singleNode.Name = Element Then
                        element1.RemoveChild(singleNode)
                        Exit For
                    End If
                Next


            End If

            ' The file is saved even when nothing matched, which leaves its content unchanged.
            xmlDoc.Save(StrPath)
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
End Namespace
