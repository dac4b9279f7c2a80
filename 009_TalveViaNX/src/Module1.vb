''' <summary>
''' Makes sure the category XML file and the wallet XML file exist, writing seed contents when one
''' is missing, then loads each into the shared globals xmlDoc/xmlRoot and xmlDoc2/xmlRoot2.
''' MoneyCatXmlFile and WalletXmlFile must be set before these routines run. Load failures are
''' reported in a message box, and processing continues.
''' </summary>
Module Module1
    Public Sub MoneyCatXmlInitializeSub()

        'Xmlファイル初期化
        xmlDoc = New System.Xml.XmlDocument()
        ' Seeding happens only when the file is absent, so an existing file is never overwritten.
        If Not System.IO.File.Exists(MoneyCatXmlFile) Then
            Try
                Dim buf As String = "<?xml version='1.0' encoding='shift_jis'?><Money分類Root>"
                ' The seed has six categories. Three have an empty 親key, and three (00004 to
                ' 00006) have 親key 00001. Document order differs from key order.
                buf = buf & "<分類 key=""00001"" 親key="""">飲食費</分類>"
                buf = buf & "<分類 key=""00004"" 親key=""00001"">お昼代</分類>"
                buf = buf & "<分類 key=""00005"" 親key=""00001"">お菓子</分類>"
                buf = buf & "<分類 key=""00006"" 親key=""00001"">コーヒー</分類>"
                buf = buf & "<分類 key=""00002"" 親key="""">図書費</分類>"
                buf = buf & "<分類 key=""00003"" 親key="""">交通費</分類>"
                buf = buf & "</Money分類Root>"
                xmlDoc.LoadXml(buf)
                xmlDoc.Save(MoneyCatXmlFile)
            Catch ex As Xml.XmlException
                MsgBox("MoneyCatXmlファイルの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然マネー")
                Exit Sub
            End Try
        End If

        '読み込み
        Try
            xmlDoc.Load(MoneyCatXmlFile)
            ' xmlRoot is assigned only after a successful Load; on failure it keeps its previous
            ' value, which is Nothing on the first call.
            xmlRoot = xmlDoc.DocumentElement
        Catch ex As Exception
            MsgBox("MoneyCatXmlファイルが壊れているようです。処理を続けることができません。" & vbCrLf & vbCrLf & _
                   ex.ToString, MsgBoxStyle.Exclamation, "徒然マネー")
        End Try

    End Sub

    Public Sub WalletXmlInitializeSub()

        'Xmlファイル初期化
        xmlDoc2 = New System.Xml.XmlDocument()
        If Not System.IO.File.Exists(WalletXmlFile) Then
            Try
                Dim buf As String = "<?xml version='1.0' encoding='shift_jis'?>"
                ' The seed sets 財布数 to 1 and contains exactly one 財布名 element.
                buf = buf & "<財布Root><財布数>1</財布数><財布名>自分の財布</財布名></財布Root>"
                xmlDoc2.LoadXml(buf)
                xmlDoc2.Save(WalletXmlFile)
            Catch ex As Xml.XmlException
                MsgBox("財布Xmlファイルの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然マネー")
                Exit Sub
            End Try
        End If

        '読み込み
        Try
            xmlDoc2.Load(WalletXmlFile)
            ' As with xmlRoot, xmlRoot2 stays unchanged when Load fails.
            xmlRoot2 = xmlDoc2.DocumentElement
        Catch ex As Exception
            MsgBox("財布Xmlファイルが壊れているようです。処理を続けることができません。" & vbCrLf & vbCrLf & _
                   ex.ToString, MsgBoxStyle.Exclamation, "徒然マネー")
        End Try

    End Sub
End Module
