Imports System.IO
Imports System.Text
Imports System.Xml

Namespace ConfigurationSettings

    ''' <summary>
    ''' アプリケーション設定ファイル（app.config 形式の XML）の読み書き
    ''' </summary>
    ''' <remarks>
    ''' ファイルの形式（セクションはルート要素 configuration の子要素、値は add 要素の key/value 属性）：
    ''' <code>
    ''' &lt;?xml version="1.0" encoding="utf-8"?&gt;
    ''' &lt;configuration&gt;
    '''   &lt;DataBaseSettings&gt;
    '''     &lt;add key="DataBaseType" value="PostgreSQL" /&gt;
    '''     &lt;add key="ServerName" value="/var/run/postgresql" /&gt;
    '''     &lt;add key="DataBaseName" value="..." /&gt;
    '''   &lt;/DataBaseSettings&gt;
    ''' &lt;/configuration&gt;
    ''' </code>
    ''' 使い方：New(ファイルパス) → Open() → GetValue / SetValue → （変更したら）Save() → Close() → Dispose()。
    ''' Close は保存しない。Open のときファイルがなければ空の設定として開き、Save で作る。
    ''' </remarks>
    Public Class ApplicationSetting
        Implements IDisposable

        ''' <summary>ルート要素名</summary>
        Private Const RootElementName As String = "configuration"

        ''' <summary>設定ファイルのパス</summary>
        Private ReadOnly m_filePath As String

        ''' <summary>開いている設定（開いていないときは Nothing）</summary>
        Private m_document As XmlDocument

        ''' <summary>破棄済みか</summary>
        Private m_disposed As Boolean = False

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="filePath">設定ファイルのパス</param>
        Public Sub New(ByVal filePath As String)
            ' Loads, edits and writes an XML settings file. Each section is a child of the
            ' configuration root, and each value is held in the key and value attributes of an add
            ' element. Open builds m_document from the file or an empty skeleton. GetValue and
            ' SetValue both go through FindItem, which finds the section and add element and, for
            ' SetValue, creates them. Changes stay in m_document until Save writes them. GetValue,
            ' SetValue and Save throw InvalidOperationException until Open has run, and Open,
            ' GetValue, SetValue and Save throw ObjectDisposedException after Dispose.
            If String.IsNullOrEmpty(filePath) Then
                Throw New ArgumentNullException("filePath")
            End If
            m_filePath = filePath
        End Sub

        ''' <summary>
        ''' 設定ファイルのパス
        ''' </summary>
        Public ReadOnly Property FilePath() As String
            Get
                Return m_filePath
            End Get
        End Property

        ''' <summary>
        ''' 設定ファイルを開く（ファイルがなければ空の設定として開く）
        ''' </summary>
        ''' <exception cref="XmlException">ファイルが XML として読めないとき</exception>
        Public Sub Open()
            CheckDisposed()
            Dim document As New XmlDocument()
            If File.Exists(m_filePath) Then
                ' Load throws XmlException for malformed XML. A well-formed file whose root is not
                ' configuration is rejected too, and in both cases any document opened earlier
                ' stays in place.
                document.Load(m_filePath)
                If document.DocumentElement Is Nothing OrElse document.DocumentElement.Name <> RootElementName Then
                    Throw New XmlException(String.Format("設定ファイルの形式が正しくありません。（{0}）", m_filePath))
                End If
            Else
                ' A missing file opens as just a declaration and an empty root, so reads return
                ' empty strings until values are set, and the file appears only on Save.
                document.AppendChild(document.CreateXmlDeclaration("1.0", "utf-8", Nothing))
                document.AppendChild(document.CreateElement(RootElementName))
            End If
            ' m_document is assigned only after loading succeeds, so calling Open again discards
            ' unsaved changes in favour of the file's content.
            m_document = document
        End Sub

        ''' <summary>
        ''' 設定値を取得する
        ''' </summary>
        ''' <param name="section">セクション名（configuration の子要素名）</param>
        ''' <param name="key">キー（add 要素の key 属性）</param>
        ''' <returns>value 属性の値。セクションかキーがなければ String.Empty（Nothing は返さない）</returns>
        Public Function GetValue(ByVal section As String, ByVal key As String) As String
            Dim item As XmlElement = FindItem(section, key, False)
            If item Is Nothing Then
                Return String.Empty
            End If
            ' GetAttribute returns an empty string when the value attribute is absent, so such a
            ' key also reads as empty.
            Return item.GetAttribute("value")
        End Function

        ''' <summary>
        ''' 設定値を設定する（セクションやキーがなければ作る。ファイルへは Save で書く）
        ''' </summary>
        ''' <param name="section">セクション名</param>
        ''' <param name="key">キー</param>
        ''' <param name="value">値（Nothing は空文字として書く）</param>
        Public Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim item As XmlElement = FindItem(section, key, True)
            item.SetAttribute("value", If(value, String.Empty))
        End Sub

        ''' <summary>
        ''' 設定をファイルに書く（フォルダがなければ作る）
        ''' </summary>
        Public Sub Save()
            CheckOpened()
            ' The full path is used so that a bare file name still yields the current directory as
            ' its folder.
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(m_filePath))
            If String.IsNullOrEmpty(folder) = False AndAlso Directory.Exists(folder) = False Then
                Directory.CreateDirectory(folder)
            End If
            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            ' UTF8Encoding(False) writes no byte-order mark, and the writer replaces any existing
            ' file.
            settings.Encoding = New UTF8Encoding(False)
            Using writer As XmlWriter = XmlWriter.Create(m_filePath, settings)
                m_document.Save(writer)
            End Using
        End Sub

        ''' <summary>
        ''' 設定を閉じる（保存はしない）
        ''' </summary>
        Public Sub Close()
            ' Close needs no Open and works even after Dispose. Afterwards GetValue, SetValue and
            ' Save throw until Open is called again.
            m_document = Nothing
        End Sub

        ''' <summary>
        ''' セクションの add 要素を探す
        ''' </summary>
        ''' <param name="create">ないときに作るか</param>
        Private Function FindItem(ByVal section As String, ByVal key As String, ByVal create As Boolean) As XmlElement
            CheckOpened()
            ' An empty section name is rejected as well as Nothing. An empty key is allowed and
            ' matches an add element whose key attribute is empty or missing.
            If String.IsNullOrEmpty(section) Then
                Throw New ArgumentNullException("section")
            End If
            If key Is Nothing Then
                Throw New ArgumentNullException("key")
            End If

            Dim root As XmlElement = m_document.DocumentElement
            Dim sectionElement As XmlElement = Nothing
            For Each node As XmlNode In root.ChildNodes
                ' Only the first element with the section name is used, and names compare
                ' case-sensitively.
                If node.NodeType = XmlNodeType.Element AndAlso node.Name = section Then
                    sectionElement = DirectCast(node, XmlElement)
                    Exit For
                End If
            Next
            If sectionElement Is Nothing Then
                If create = False Then
                    Return Nothing
                End If
                sectionElement = m_document.CreateElement(section)
                root.AppendChild(sectionElement)
            End If

            For Each node As XmlNode In sectionElement.ChildNodes
                If node.NodeType = XmlNodeType.Element AndAlso node.Name = "add" Then
                    Dim element As XmlElement = DirectCast(node, XmlElement)
                    ' The first add element with a matching key wins, so later duplicates in the
                    ' file are never read or changed.
                    If element.GetAttribute("key") = key Then
                        Return element
                    End If
                End If
            Next
            If create = False Then
                Return Nothing
            End If

            ' New items start with an empty value, which SetValue then overwrites.
            Dim item As XmlElement = m_document.CreateElement("add")
            item.SetAttribute("key", key)
            item.SetAttribute("value", String.Empty)
            sectionElement.AppendChild(item)
            Return item
        End Function

        ''' <summary>
        ''' 開いていなければ例外
        ''' </summary>
        Private Sub CheckOpened()
            CheckDisposed()
            If m_document Is Nothing Then
                Throw New InvalidOperationException("設定ファイルが開かれていません。Open を呼んでください。")
            End If
        End Sub

        ''' <summary>
        ''' 破棄済みなら例外
        ''' </summary>
        Private Sub CheckDisposed()
            If m_disposed Then
                Throw New ObjectDisposedException(Me.GetType().Name)
            End If
        End Sub

        ''' <summary>
        ''' 破棄する（何度呼んでもよい）
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' 破棄する
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Repeated calls return here, so only the first call clears the document and sets the
            ' flag.
            If m_disposed Then
                Return
            End If
            m_document = Nothing
            m_disposed = True
        End Sub

    End Class

End Namespace
