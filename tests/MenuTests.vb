Imports System.Reflection

Public Class MenuTests
    Inherits Sousa

    <Fact>
    Public Sub J1_StartMakesForm1TheMainForm()
        ' The non-public MyApplication of the Visual Basic application framework is created, and
        ' OnCreateMainForm is called the way starting the program does, before MainForm is read.
        Dim t As Type = GetType(速さ.Form1).Assembly.GetType("速さ.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(t, True)
        t.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim mainForm = t.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Assert.IsType(Of 速さ.Form1)(mainForm)
    End Sub

    <Theory>
    <InlineData("Button1", GetType(速さ.Form11), "速さの意味1")>
    <InlineData("Button2", GetType(速さ.Form12), "速さの意味2")>
    <InlineData("Button3", GetType(速さ.Form14), "速さ距離時間")>
    <InlineData("Button4", GetType(速さ.Form18), "単位計算意味")>
    <InlineData("Button5", GetType(速さ.Form21), "速さとグラフ")>
    <InlineData("Button6", GetType(速さ.Form22), "速さとグラフ2")>
    <InlineData("Button7", GetType(速さ.Form51), "速さと速度")>
    <InlineData("Button8", GetType(速さ.Form52), "平均の速さ")>
    <InlineData("Button9", GetType(速さ.Form13), "速さ単位問題印刷")>
    <InlineData("Button10", GetType(速さ.Form15), "速さ問題印刷")>
    <InlineData("Button11", GetType(速さ.Form16), "距離問題印刷")>
    <InlineData("Button12", GetType(速さ.Form17), "時間問題印刷")>
    <InlineData("Button13", GetType(速さ.Form31), "グラフ問題1印刷")>
    <InlineData("Button14", GetType(速さ.Form35), "グラフ問題2印刷")>
    <InlineData("Button15", GetType(速さ.Form55), "Form55")>
    <InlineData("Button16", GetType(速さ.Form61), "2列車と橋問題印刷")>
    <InlineData("Button17", GetType(速さ.Form41), "速さと方程式問題印刷")>
    Public Sub J2toJ18_MenuButtonOpensAFreshWindowEachTime(botan As String, kata As Type, title As String)
        Osu(menu, botan)
        ' Single fails if more than one window of the type is open, so the first click must leave
        ' exactly one.
        Dim first As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType() Is kata)
        Assert.Equal(title, first.Text)
        Assert.True(first.Visible)
        Osu(menu, botan)
        ' The second click must leave a new instance as the only one open, and the earlier window
        ' must be disposed.
        Dim second As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType() Is kata)
        Assert.NotSame(first, second)
        Assert.True(first.IsDisposed)
    End Sub
End Class
