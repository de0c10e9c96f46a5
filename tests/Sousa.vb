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

    ''' <summary>A field or method of o by name, private ones of its base classes included.</summary>
    Private Shared Function Mitukeru(ByVal o As Object, ByVal namae As String) As MemberInfo
        Dim t As Type = o.GetType()
        Do Until t.GetMember(namae, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Length > 0
            t = t.BaseType
        Loop
        Return t.GetMember(namae, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)(0)
    End Function

    Protected Shared Function Fld(ByVal o As Object, ByVal namae As String) As Object
        Return DirectCast(Mitukeru(o, namae), FieldInfo).GetValue(o)
    End Function

    Protected Shared Function Yobu(ByVal o As Object, ByVal namae As String, ByVal ParamArray args() As Object) As Object
        Return DirectCast(Mitukeru(o, namae), MethodInfo).Invoke(o, args)
    End Function

    ''' <summary>The numbers in a text, in order; #p/q# counts as the fraction p/q.</summary>
    Protected Shared Function Kazu(ByVal st As String) As Double()
        Return Regex.Matches(st, "#(\d+)/(\d+)#|\d+(\.\d+)?").Cast(Of Match)().Select(
            Function(m) If(m.Groups(2).Success, CDbl(m.Groups(1).Value) / CDbl(m.Groups(2).Value), CDbl(m.Value))).ToArray()
    End Function

    ''' <summary>The picture that a window shows in its PictureBox1.</summary>
    Protected Shared Function Sheetimage(ByVal f As Form) As Image
        Return DirectCast(f.Controls.Find("PictureBox1", True).Single(), PictureBox).Image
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

    ''' <summary>
    ''' Prints a sheet's page into margins of 150 on a page of 850 by 1100, and checks that the
    ''' sheet's corners land on the margins' corners: problem 1 at the top left, the right-hand
    ''' column from the middle, the answer row (1850 to 1900 of 1950) at the bottom.
    ''' </summary>
    Protected Shared Sub Insatukensa(ByVal f As Form)
        Dim page As New Bitmap(850, 1100)
        Yobu(f, "Pd_PrintPage", f, New Printing.PrintPageEventArgs(Graphics.FromImage(page), New Rectangle(150, 150, 550, 800), New Rectangle(0, 0, 850, 1100), New Printing.PageSettings()))
        Assert.Equal(0, Kuro(page, New Rectangle(0, 0, 850, 149)))
        Assert.Equal(0, Kuro(page, New Rectangle(0, 951, 850, 149)))
        Assert.True(Kuro(page, New Rectangle(150, 150, 40, 30)) > 0)
        Assert.True(Kuro(page, New Rectangle(425, 150, 40, 30)) > 0)
        Assert.True(Kuro(page, New Rectangle(150, 900, 550, 30)) > 0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub
End Class
