''' <summary>
''' 2列車と橋問題印刷: すれちがい（長さの和÷速さの和），追いこし（長さの和÷速さの差），
''' 橋をわたる（橋と列車の長さ÷速さ）を順に出す。割り切れる数になるまで選び直すので答えは整数の秒。
''' </summary>
Public Class Form61
    ''' <summary>
    ''' Problem i is of kind i Mod 3, so with ten problems 0, 3, 6 and 9 are passing, 1, 4 and 7 are
    ''' overtaking, and 2, 5 and 8 are bridges; each kind draws again until its time comes out
    ''' whole.
    ''' </summary>
    Protected Overrides Sub Mondai(ByVal i As Integer)
        Dim nagasa1, nagasa2, hayasa1, hayasa2, hasi As Integer
        Select Case i Mod 3
            Case 0
                Do
                    ' Next's upper bound is exclusive, so lengths run 100 to 300 m in tens and
                    ' speeds 10 to 30 m/s. For example, 200 + 250 = 450 over 20 + 25 = 45 passes
                    ' the test and gives 10 s.
                    nagasa1 = rnd.Next(10, 31) * 10 : nagasa2 = rnd.Next(10, 31) * 10
                    hayasa1 = rnd.Next(10, 31) : hayasa2 = rnd.Next(10, 31)
                Loop Until (nagasa1 + nagasa2) Mod (hayasa1 + hayasa2) = 0
                monst(i) = "長さ" & nagasa1 & "mで秒速" & hayasa1 & "mの列車と，長さ" & nagasa2 & "mで秒速" & hayasa2 & "mの列車がすれちがいます。先頭どうしが出会ってから最後尾どうしがはなれるまでに何秒かかりますか。"
                kota(i) = ((nagasa1 + nagasa2) \ (hayasa1 + hayasa2)) & "秒"
            Case 1
                Do
                    nagasa1 = rnd.Next(10, 31) * 10 : nagasa2 = rnd.Next(10, 31) * 10
                    ' hayasa2 stays below hayasa1, so the difference is at least 1 and the Mod in
                    ' the loop test never divides by zero.
                    hayasa1 = rnd.Next(20, 36) : hayasa2 = rnd.Next(10, hayasa1)
                Loop Until (nagasa1 + nagasa2) Mod (hayasa1 - hayasa2) = 0
                monst(i) = "長さ" & nagasa1 & "mで秒速" & hayasa1 & "mの列車が，前を走る長さ" & nagasa2 & "mで秒速" & hayasa2 & "mの列車に追いつきました。追いついてから完全に追いこすまでに何秒かかりますか。"
                kota(i) = ((nagasa1 + nagasa2) \ (hayasa1 - hayasa2)) & "秒"
            Case 2
                Do
                    nagasa1 = rnd.Next(10, 31) * 10 : hasi = rnd.Next(20, 101) * 10
                    hayasa1 = rnd.Next(10, 31)
                Loop Until (hasi + nagasa1) Mod hayasa1 = 0
                monst(i) = "長さ" & nagasa1 & "mで秒速" & hayasa1 & "mの列車が，長さ" & hasi & "mの橋をわたります。わたり始めてからわたり終わるまでに何秒かかりますか。"
                kota(i) = ((hasi + nagasa1) \ hayasa1) & "秒"
        End Select
    End Sub
End Class
