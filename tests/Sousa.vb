Imports System.Reflection
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What a user does: opens a window from the menu, clicks a control by its name; and what the
''' tests read: a form's fields and the numbers in a problem text.
''' </summary>
Public MustInherit Class Sousa
    Implements IDisposable

    Protected menu As New 速さ.Form1

    Protected Sub New()
        menu.Show()
    End Sub

    ''' <summary>Clicks the menu button and returns the window that it opened.</summary>
    Protected Function Hiraku(Of T As Form)(ByVal botan As String) As T
        Osu(menu, botan)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Protected Shared Sub Osu(ByVal f As Form, ByVal namae As String)
        Dim c As Control = f.Controls.Find(namae, True).Single()
        If TypeOf c Is RadioButton Then
            DirectCast(c, RadioButton).Checked = True
        Else
            DirectCast(c, Button).PerformClick()
        End If
    End Sub

    Protected Shared Function Fld(ByVal o As Object, ByVal namae As String) As Object
        Dim t As Type = o.GetType()
        Do Until t.GetField(namae, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(namae, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
    End Function

    Protected Shared Function Yobu(ByVal o As Object, ByVal namae As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = o.GetType()
        Do Until t.GetMethod(namae, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetMethod(namae, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(o, args)
    End Function

    ''' <summary>The numbers in a text, in order; #p/q# counts as the fraction p/q.</summary>
    Protected Shared Function Kazu(ByVal st As String) As Double()
        Return Regex.Matches(st, "#(\d+)/(\d+)#|\d+(\.\d+)?").Cast(Of Match)().Select(
            Function(m) If(m.Groups(2).Success, CDbl(m.Groups(1).Value) / CDbl(m.Groups(2).Value), CDbl(m.Value))).ToArray()
    End Function

    ''' <summary>Counts the dark pixels of a region of a picture.</summary>
    Protected Shared Function Kuro(ByVal img As Image, ByVal r As Rectangle) As Integer
        Dim bmp As New Bitmap(img)
        Dim n As Integer
        For x = r.Left To r.Right - 1
            For y = r.Top To r.Bottom - 1
                If bmp.GetPixel(x, y).A > 128 AndAlso bmp.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1
            Next
        Next
        Return n
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub
End Class
