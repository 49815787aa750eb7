' Loads an XML file and returns the inner text of the first element below the root with the given
' tag name, searching all descendants. It returns an empty string when nothing matches, and also
' when loading or parsing fails, because the catch exits with the preset empty result.
Imports System.Xml

Module basXML_Sub
    '******************************************************************************
    '機能      :XML指定ファイルの指定ノードの値を返す関数
    '返り値    :ノードのInnerText
    '機能説明  :
    '引き数    :strXMLFileName --> XMLファイルネーム
    '　　　　　 strWNode       --> Nodeの属性値
    '備考      :
    '******************************************************************************
    Function Get_Node_Data(ByVal strXMLFileName As String, ByVal strWNode As String) As String
        Dim TestDoc As System.Xml.XmlDocument
        Dim elem As XmlElement
        Dim nodes As XmlNodeList
        Get_Node_Data = ""

        Try

            TestDoc = New System.Xml.XmlDocument()          '文書オブジェクトをインスタンス化
            TestDoc.Load(strXMLFileName)                    '1.ファイルを開く
            elem = TestDoc.DocumentElement                  '2.ルート要素の取り出し

            nodes = elem.GetElementsByTagName(strWNode)
            If nodes.Count > 0 Then
                Get_Node_Data = nodes.Item(0).InnerText
            End If

        Catch ex As Exception
            Exit Function
        End Try

    End Function
End Module
