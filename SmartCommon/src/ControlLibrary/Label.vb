Namespace ControlLibrary

    ''' <summary>
    ''' ラベル
    ''' </summary>
    ''' <remarks>
    ''' System.Windows.Forms.Label に枠線の色と太さを加える。
    ''' BorderStyle が DoubleBorder のとき、BorderWidth の幅の中に BorderColor の二重線を描く
    ''' （外側の線・すき間・内側の線をそれぞれ幅の 1/3 とする）。文字は枠線の内側に表示する。
    ''' </remarks>
    Public Class Label
        Inherits System.Windows.Forms.Label

        ''' <summary>枠線の種類</summary>
        Private m_borderStyle As BorderStyles = BorderStyles.None

        ''' <summary>枠線の色</summary>
        Private m_borderColor As Color = SystemColors.ControlText

        ''' <summary>枠線の太さ（ピクセル）</summary>
        Private m_borderWidth As Single = 1.0!

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' ResizeRedraw repaints the whole label on resize, so the double border follows the
            ' new size.
            Me.SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        ''' <summary>
        ''' 枠線の種類
        ''' </summary>
        <System.ComponentModel.DefaultValue(GetType(BorderStyles), "None")> _
        Public Shadows Property BorderStyle() As BorderStyles
            Get
                Return m_borderStyle
            End Get
            Set(ByVal value As BorderStyles)
                ' DoubleBorder falls to the Case Else branch, so the base draws no frame and
                ' OnPaint draws the two lines instead.
                m_borderStyle = value
                Select Case value
                    Case BorderStyles.FixedSingle
                        MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    Case BorderStyles.Fixed3D
                        MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                    Case Else
                        MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
                End Select
                ' Padding is recomputed on every style change, so switching away from DoubleBorder
                ' removes the inset again.
                UpdateBorderPadding()
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' 枠線の色（DoubleBorder のとき）
        ''' </summary>
        Public Property BorderColor() As Color
            Get
                Return m_borderColor
            End Get
            Set(ByVal value As Color)
                m_borderColor = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' 枠線の太さ（DoubleBorder のとき。二重線全体の幅）
        ''' </summary>
        <System.ComponentModel.DefaultValue(1.0!)> _
        Public Property BorderWidth() As Single
            Get
                Return m_borderWidth
            End Get
            Set(ByVal value As Single)
                ' Negative widths become 0, which OnPaint treats as no border while the padding
                ' becomes 0.
                m_borderWidth = Math.Max(0.0!, value)
                UpdateBorderPadding()
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' 二重線の内側に文字が収まるよう余白を取る
        ''' </summary>
        Private Sub UpdateBorderPadding()
            If m_borderStyle = BorderStyles.DoubleBorder Then
                ' Rounding up ensures the text clears a fractional border; for example, width 2.5
                ' gives a padding of 3 on every side.
                Dim w As Integer = CInt(Math.Ceiling(m_borderWidth))
                Me.Padding = New Padding(w)
            Else
                Me.Padding = New Padding(0)
            End If
        End Sub

        ''' <summary>
        ''' 描画：DoubleBorder のとき二重線を描く
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)

            If m_borderStyle <> BorderStyles.DoubleBorder OrElse m_borderWidth <= 0 Then
                Return
            End If

            Dim lineWidth As Single = Math.Max(1.0!, m_borderWidth / 3.0!)
            Dim bounds As New RectangleF(0, 0, Me.ClientSize.Width, Me.ClientSize.Height)

            Using pen As New Pen(m_borderColor, lineWidth)
                ' 外側の線
                DrawRect(e.Graphics, pen, bounds, lineWidth / 2.0!)
                ' 内側の線（外側の線とすき間の分だけ内側）
                DrawRect(e.Graphics, pen, bounds, m_borderWidth - lineWidth / 2.0!)
            End Using
        End Sub

        ''' <summary>
        ''' 外枠から inset だけ内側を通る矩形を描く（線の中心が inset の位置に来る）
        ''' </summary>
        Private Shared Sub DrawRect(ByVal g As Graphics, ByVal pen As Pen, ByVal bounds As RectangleF, ByVal inset As Single)
            ' One pixel is subtracted because DrawRectangle covers width + 1 pixels. When the
            ' label is too small for the inset, the rectangle is not drawn.
            Dim w As Single = bounds.Width - inset * 2.0! - 1.0!
            Dim h As Single = bounds.Height - inset * 2.0! - 1.0!
            If w <= 0 OrElse h <= 0 Then
                Return
            End If
            g.DrawRectangle(pen, bounds.X + inset, bounds.Y + inset, w, h)
        End Sub

    End Class

End Namespace
