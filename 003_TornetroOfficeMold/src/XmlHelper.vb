' Saves XmlDocument objects to disk and loads them from disk. Loading reads the whole file as
' text, then parses it with a reader that does not resolve external references.
Imports System.Xml

Public Class XmlHelper

    Public Shared Sub SaveXml(ByRef Doc As System.Xml.XmlDocument, ByVal Path As String)
        Doc.Save(Path)
    End Sub

    Public Shared Function OpenXml(ByVal Path As String) As XmlDocument
        Dim Doc As System.Xml.XmlDocument, sr As System.IO.StringReader
        Dim xs As System.Xml.XmlReaderSettings = New System.Xml.XmlReaderSettings

        '安全设置，禁止外部实体
        AddHandler xs.ValidationEventHandler, AddressOf XmlValidationEventHandle
        xs.ProhibitDtd = False
        ' With no resolver, DTDs are still parsed, since DtdProcessing is set last, but external
        ' resources they refer to are not fetched.
        xs.XmlResolver = Nothing
        xs.DtdProcessing = DtdProcessing.Parse

        Doc = New XmlDocument
        ' The file is decoded with the platform's default encoding rather than one declared in the
        ' XML.
        sr = New System.IO.StringReader(System.IO.File.ReadAllText(Path, System.Text.Encoding.Default))
        Doc.Load(System.Xml.XmlReader.Create(sr, xs))
        Return Doc
    End Function

    Private Shared Sub XmlValidationEventHandle(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        ' Turns any validation event into an XmlException that keeps the original line and
        ' position.
        Throw New XmlException("Xml验证不正确。", e.Exception, e.Exception.LineNumber, e.Exception.LinePosition)
    End Sub
End Class
