' Windows Forms dialog whose designer-declared controls are three group boxes of three radio
' buttons each and six buttons, plus drawing resources. Those resources are two 1310×1950 bitmaps,
' each paired with a Graphics bound to it, a 300×600 bitmap with its own Graphics, and several
' fonts and pens. The constructor runs InitializeComponent, and Dispose releases the designer's
' component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form55
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents RadioButton15 As RadioButton
    Friend WithEvents RadioButton16 As RadioButton
    Friend WithEvents RadioButton17 As RadioButton
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents RadioButton18 As RadioButton
    Friend WithEvents RadioButton19 As RadioButton
    Friend WithEvents RadioButton20 As RadioButton
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents RadioButton21 As RadioButton
    Friend WithEvents RadioButton22 As RadioButton
    Friend WithEvents RadioButton23 As RadioButton
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button

    Dim memoryImage As Bitmap
    ''' <summary>
    ''' Field initializers run before the constructor body, so canvas and gc already exist when
    ''' InitializeComponent runs. Drawing through gc writes into canvas.
    ''' </summary>
    Public canvas As New Bitmap(1310, 1950)
    Public gc As Graphics = Graphics.FromImage(canvas)
    ''' <summary>
    ''' img is a second image the same size as canvas, drawn through g, kept separate from the
    ''' public canvas.
    ''' </summary>
    Dim img As New Bitmap(1310, 1950)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img3 As New Bitmap(300, 600)   'シートに描く 
    Dim g3 As Graphics = Graphics.FromImage(img3)  'シートの描く場所を決める 
    ''' <summary>
    ''' FontStyle.Regular is zero, so Bold Or Regular yields just Bold.
    ''' </summary>
    Dim mfnt As New Font("ＭＳ 明朝", 20, FontStyle.Bold Or FontStyle.Regular)
    Dim mfntt As New Font("ＭＳ Ｐゴシック", 12, FontStyle.Bold Or FontStyle.Regular)
    Dim mfnti As New Font("ＭＳ 明朝", 20, FontStyle.Bold Or FontStyle.Italic)  'フォントを宣言している  
    Dim gfnt As New Font("ＭＳ Ｐゴシック", 20, FontStyle.Bold Or FontStyle.Regular)
    Dim gfntt As New Font("ＭＳ Ｐゴシック", 12, FontStyle.Bold Or FontStyle.Regular)
    Dim gfnti As New Font("ＭＳ Ｐゴシック", 20, FontStyle.Bold Or FontStyle.Italic)  'フォントを宣言している 
    Dim fntc As New Font("Times New Roman", 26, FontStyle.Bold Or FontStyle.Italic) 'フォントを宣言している  
    Dim fntcc As New Font("Times New Roman", 22, FontStyle.Bold Or FontStyle.Italic)  'フォントを宣言している

    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen2b As New Pen(Color.Black, 2)   'ペンを宣言している
    Dim pen3b As New Pen(Color.Black, 3)
    Dim pen4b As New Pen(Color.Black, 4)
    Dim hpen As New Pen(Color.Black, 1)
    Dim npen As New Pen(Color.Black, 1)  'ペンを宣言している  
    Dim pen1r As New Pen(Color.Red, 1)     'ペンを宣言している

    ''' <summary>
    ''' One Random per form, shared by every draw on it.
    ''' </summary>
    Private rnd As New System.Random
    ''' <summary>
    ''' These fields have no initializers, so the Strings start as Nothing and the Integers as 0
    ''' until code assigns them.
    ''' </summary>
    Dim fonttype1, fonttype2, fonttype3, fonttype4 As Font
    Dim monst0, monst1, monst2, monst3, monst4, monst5, monst6, monst7 As String
    Dim kota1, kota2, kota3, kota4, kota5, kota6, kota7, kota8, kota9, kotaa, kotab, kota10, kota20, kota30, kota40, kota50, kota60, kota70, kota80, kota90 As String
    Dim totyu1, totyu2, totyu3, totyu4, totyu5, totyu6, totyu7, totyu8, totyu9, totyu11, totyu21, totyu31, totyu41, totyu51, totyu61, totyu71, totyu81, totyu91 As String
    Dim totyu12, totyu22, totyu32, totyu42, totyu52, totyu62, totyu72, totyu82, totyu92, totyu53, totyu73, totyu83 As String
    Dim kota21, kota41, kota51, kota71, kota91, kota81 As String
    Dim suu10, suu20, suu30, suu40, suu50, suu60, suu70, suu80, suu90, suua0 As Integer
    Dim nuu10, nuu20, nuu30, nuu40, nuu50, nuu60, nuu70, nuu80, nuu90, nuua0 As Integer
    Dim tuu10, tuu20, tuu30, tuu40, tuu50, tuu60, tuu70, tuu80, tuu90 As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed objects are
            ' left alone. components is Nothing when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
