Option Explicit On

''' <summary>
''' Moves the DataSets and the XML files under data\ and userdata\ into each other. The files carry
''' their schema, so a table with no rows comes back with its columns.
''' </summary>
Module XMLFuncs
    ''' <summary>
    ''' 指定ルート要素だけのXMLファイルを新規に作成する
    ''' </summary>
    ''' <param name="path">[in]保存パス</param>
    ''' <param name="rootName">[in]ルート要素名</param>
    Public Sub MakeXML(ByVal path As String, ByVal rootName As String)
        Dim doc As New Xml.XmlDocument()
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        doc.AppendChild(doc.CreateElement(rootName))
        doc.Save(path)
    End Sub

    ''' <summary>
    ''' データセットをスキーマ付きでXMLファイルに保存する
    ''' </summary>
    ''' <param name="ds">[in]データセット</param>
    ''' <param name="path">[in]保存パス</param>
    ''' <param name="opt">[in]未使用（呼び出し元は全て""）</param>
    Public Sub DStoXML(ByVal ds As DataSet, ByVal path As String, ByVal opt As String)
        ds.WriteXml(path, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' XMLファイルを新しいデータセットに読み込む
    ''' </summary>
    ''' <param name="path">[in]読込パス</param>
    ''' <param name="opt">[in]未使用（呼び出し元は全て""）</param>
    ''' <returns>読み込んだデータセット</returns>
    Public Function XMLtoDS(ByVal path As String, ByVal opt As String) As DataSet
        Dim ds As New DataSet()
        ds.ReadXml(path)
        Return ds
    End Function
End Module
