' Converts plane grid coordinates typed into the form into latitude and longitude, shows them as
' degrees, minutes and seconds, and opens them in a web map. A click on Calc reads the northing
' and easting and takes the origin of the zone picked in ComboBox1. It then finds the footpoint
' latitude with Calcfai1, which calls CalcS for meridian arc lengths, and applies series
' expansions that use CalcN. Writing the decimal degrees into TextBox3 and TextBox4 fires the text
' handler, which formats them and enables the map buttons. The ellipsoid fields f, a, e1 and e2
' are shared by every calculation and are replaced by the datum radio buttons.
Imports System.Xml

Public Class Form1

    Const PI As Double = 3.141592653589793
    '測地系による数値を設定
    Dim f As Double = 0.0033427731799399794   ' 地球の扁平率
    Dim a As Double = 6377397.155             ' 赤道半径
    ''' <summary>
    ''' e1 and e2 are derived from f only once, at construction. 測地系選択 recomputes both after it
    ''' changes f and a, so they must stay in step with those fields.
    ''' </summary>
    Dim e1 As Double = Math.Sqrt(2 * f - (f ^ 2)) '第一離心率
    Dim e2 As Double = Math.Sqrt(2 * (1 / f) - 1) / ((1 / f) - 1) '第二離心率
    ''' <summary>
    ''' Scale factor on the grid axes. Both X (in Calcfai1) and Y (in y1) are divided by it before
    ''' any ellipsoid arithmetic.
    ''' </summary>
    Dim m0 As Double = 0.9999
    Dim XName As String = Application.StartupPath & "\橋梁位置data.xml"
    Dim xDoc As New XmlDocument()

    ''' <summary>
    ''' 地図表示 uses x for latitude and y for longitude, both in decimal degrees.
    ''' </summary>
    Structure xy
        Dim x As Double
        Dim y As Double
    End Structure

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    '■緯度経度計算
    Private Sub 緯度経度計算(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calc.Click
        Dim Lat As Double '緯度(notラジアン）
        Dim Lon As Double '経度
        Dim X0 As Double '軸方向座標値
        Dim X As Double '軸方向座標
        Dim Y As Double '直角方向座標
        Dim fai1 As Double
        Dim N1 As Double
        Dim t1 As Double
        Dim etas1 As Double
        Dim y1 As Double
        Dim Y0 As Double

        '入力確認
        Try
            ' CDbl throws InvalidCastException for empty or non-numeric text, so the Catch below
            ' also covers blank boxes.
            X = CDbl(TextBox1.Text)
            Y = CDbl(TextBox2.Text)
        Catch ex As System.InvalidCastException
            MsgBox("大座標値を入力してください。")
            Exit Sub
        End Try

        '座標系の原点座標を取得
        Select Case ComboBox1.SelectedIndex
            ' Origins are converted to radians here. For example, index 0 gives 33·π/180 ≈
            ' 0.575959 rad. The index order must match the mapping in 地図で選択, and SelectedIndex −1
            ' falls through to Case Else.
            Case 0 : X0 = 33.0 * PI / 180 : Y0 = 129.50000 * PI / 180
            Case 1 : X0 = 33.0 * PI / 180 : Y0 = 131.0 * PI / 180
            Case 2 : X0 = 36.0 * PI / 180 : Y0 = 132.166666666667 * PI / 180
            Case 3 : X0 = 33.0 * PI / 180 : Y0 = 133.5 * PI / 180
            Case 4 : X0 = 36.0 * PI / 180 : Y0 = 134.333333333333 * PI / 180
            Case 5 : X0 = 36.0 * PI / 180 : Y0 = 136.0 * PI / 180
            Case 6 : X0 = 36.0 * PI / 180 : Y0 = 137.166666666667 * PI / 180
            Case 7 : X0 = 36.0 * PI / 180 : Y0 = 138.5 * PI / 180
            Case 8 : X0 = 36.0 * PI / 180 : Y0 = 139.833333333 * PI / 180
            Case 9 : X0 = 40.0 * PI / 180 : Y0 = 140.833333333333 * PI / 180
            Case 10 : X0 = 44.0 * PI / 180 : Y0 = 140.25000 * PI / 180
            Case 11 : X0 = 44.0 * PI / 180 : Y0 = 142.25 * PI / 180
            Case 12 : X0 = 44.0 * PI / 180 : Y0 = 144.25 * PI / 180
            Case 13 : X0 = 26.0 * PI / 180 : Y0 = 142.0 * PI / 180
            Case 14 : X0 = 26.0 * PI / 180 : Y0 = 127.5 * PI / 180
            Case 15 : X0 = 26.0 * PI / 180 : Y0 = 124.0 * PI / 180
            Case 16 : X0 = 26.0 * PI / 180 : Y0 = 131.0 * PI / 180
            Case 17 : X0 = 20.0 * PI / 180 : Y0 = 136.0 * PI / 180
            Case 18 : X0 = 26.0 * PI / 180 : Y0 = 154.0 * PI / 180

            Case Else : MsgBox("位置を指定してください。") : Exit Sub
        End Select

        '計算(準拠5/17参照）
        fai1 = Calcfai1(X0, X)
        N1 = CalcN(fai1)
        t1 = Math.Tan(fai1)
        ' Equivalent to e2·|cos fai1|. It enters the series only through its even powers.
        etas1 = Math.Sqrt((e2 ^ 2) * ((Math.Cos(fai1) ^ 2)))
        ' Removes the scale factor from the easting. For example, Y = 10000 gives y1 ≈ 10001.0001
        ' m.
        y1 = Y / m0

        ' The latitude correction uses only even powers of y1, up to y1^8, while the longitude
        ' series below uses odd powers, up to y1^7. When Y = 0, every term vanishes, so Lat = fai1
        ' and Lon = Y0 exactly.
        Lat = fai1 - (0.5 / (N1 ^ 2)) * t1 * (1 + (etas1 ^ 2)) * (y1 ^ 2) + _
                  (1 / 24) * (1 / (N1 ^ 4)) * t1 * (5 + 3 * (t1 ^ 2) + 6 * (etas1 ^ 2) - _
                                                6 * (t1 ^ 2) * (etas1 ^ 2) - 3 * (etas1 ^ 4) - 9 * (t1 ^ 2) * (etas1 ^ 4)) * (y1 ^ 4) - _
                                            (1 / 720) * (1 / (N1 ^ 6)) * t1 * (61 + 90 * (t1 ^ 2) + 45 * (t1 ^ 4) + 107 * (etas1 ^ 2) - _
                                                                               162 * (t1 ^ 2) * (etas1 ^ 2) - 45 * (t1 ^ 4) * (etas1 ^ 2)) * (y1 ^ 6) + _
                                                (1 / 40320) * (1 / (N1 ^ 8)) * t1 * (1385 + 3633 * (t1 ^ 2) + 4095 * (t1 ^ 4) + 1575 * (t1 ^ 6)) * (y1 ^ 8)


        '経度
        Lon = Y0 + (1 / (N1 * Math.Cos(fai1))) * y1 - _
              (1 / (6 * (N1 ^ 3) * Math.Cos(fai1))) * (1 + 2 * (t1 ^ 2) + (etas1 ^ 2)) * (y1 ^ 3) + _
              (1 / (120 * (N1 ^ 5) * Math.Cos(fai1))) * (5 + 28 * (t1 ^ 2) + 24 * (t1 ^ 4) + _
                                                          6 * (etas1 ^ 2) + 8 * (t1 ^ 2) * (etas1 ^ 2)) * (y1 ^ 5) - _
              (1 / (5040 * (N1 ^ 7) * Math.Cos(fai1))) * (61 + 662 * (t1 ^ 2) + 1320 * (t1 ^ 4) + 720 * (t1 ^ 6)) * (y1 ^ 7)


        ' Lat and Lon are in radians until this point. Setting these texts fires 緯度経度入力, which
        ' fills the DMS labels and the map buttons' Enabled state.
        TextBox3.Text = CStr(Lat / PI * 180.0)
        TextBox4.Text = CStr(Lon / PI * 180.0)

    End Sub

    ''' <summary>
    ''' Solves CalcS(φ) = CalcS(fai) + x/m0 for φ by Newton iteration. fai is the zone origin
    ''' latitude, which also serves as the starting guess.
    ''' </summary>
    Private Function Calcfai1(ByVal fai As Double, ByVal x As Double) As Double
        'ニュートン法で計算
        'fai:近似値、fai1:答え
        Dim Sfai As Double              '子午線弧長
        Dim S As Double                 '子午線弧長
        Dim fai1 As Double
        Dim fai0 As Double

        '子午線弧長計算
        ' Target arc length is the arc from the equator to the origin latitude plus the northing
        ' with the m0 scale removed, both in metres.
        S = CalcS(fai) + x / m0
        fai1 = fai

        ' fai0 starts at 0, so the first test compares the origin latitude with 0. The loop
        ' therefore runs at least once for every zone origin here, since all are 20° or more. It
        ' ends when two successive estimates differ by under 5e-14 rad.
        Do Until (Math.Abs(fai1 - fai0) < 0.00000000000005)
            fai0 = fai1
            Sfai = CalcS(fai0)
            Dim F1 As Double
            Dim DF1 As Double

            ' F1 is zero exactly when the arc length at fai0 equals S, so the step vanishes at the
            ' solution.
            F1 = 2 * (Sfai - S) * (1 - e1 ^ 2 * Math.Sin(fai0) ^ 2) ^ (3.0 / 2.0)
            ' Near the root, the (Sfai − S) term vanishes and DF1 ≈ −2a(1−e1²). F1/DF1 then
            ' reduces to −(Sfai − S)·(1−e1²sin²)^(3/2)/(a(1−e1²)), which is the ordinary Newton
            ' step −(S(φ) − S)/S'(φ) for the meridian arc.
            DF1 = 3 * e1 ^ 2 * (Sfai - S) * Math.Sin(fai0) * Math.Cos(fai0) * (1 - e1 ^ 2 * Math.Sin(fai0) ^ 2) ^ 0.5 - 2 * a * (1 - e1 ^ 2)
            ' Added, not subtracted, because DF1 carries the negative sign.
            fai1 = fai0 + F1 / DF1
        Loop

        Return fai1

    End Function

    ''' <summary>
    ''' Prime vertical radius of curvature at latitude fai. At fai = 0 it equals a, and it grows
    ''' toward the poles as sin² rises.
    ''' </summary>
    Private Function CalcN(ByVal fai As Double) As Double
        Return a / Math.Sqrt(1 - (e1 ^ 2) * (Math.Sin(fai) ^ 2))
    End Function

    ''' <summary>
    ''' Meridian arc length in metres from the equator to latitude faiN in radians. It uses a series
    ''' in e1 up to e1^16 with sine harmonics up to 16·faiN.
    ''' </summary>
    Private Function CalcS(ByVal faiN As Double) As Double
        Dim A0 As Double
        Dim A1 As Double
        Dim A2 As Double
        Dim A3 As Double
        Dim A4 As Double
        Dim A5 As Double
        Dim A6 As Double
        Dim A7 As Double
        Dim A8 As Double
        Dim Temp As Double
        Dim S As Double

        ' Each An collects the e1 powers that feed the sin(2n·faiN) harmonic. A0 scales the linear
        ' term and starts at 1, so with e1 = 0 the arc reduces to a·faiN.
        A0 = 1 + 0.75 * e1 ^ 2 + 0.703125 * e1 ^ 4 + 0.68359375 * e1 ^ 6 + _
             0.67291259765625 * e1 ^ 8 + 0.6661834716796875 * e1 ^ 10 + 0.6615571975708008 * e1 ^ 12 + _
             0.65818190574646 * e1 ^ 14 + 0.6556108826771379 * e1 ^ 16
        A1 = 0.75 * e1 ^ 2 + 15.0 / 16.0 * e1 ^ 4 + 1.025390625 * e1 ^ 6 + 1.07666015625 * e1 ^ 8 + _
             1.1103057861328125 * e1 ^ 10 + 1.1340980529785156 * e1 ^ 12 + 1.151818335056305 * e1 ^ 14 + 1.1655304580926895 * e1 ^ 16
        A2 = 0.234375 * e1 ^ 4 + 0.41015625 * e1 ^ 6 + 0.538330078125 * e1 ^ 8 + 0.63446044921875 * e1 ^ 10 + _
             0.7088112831115723 * e1 ^ 12 + 0.0767885787146432 * e1 ^ 14 + 0.8158713206648827 * e1 ^ 16
        A3 = 0.068359375 * e1 ^ 6 + 0.15380859375 * e1 ^ 8 + 0.23792266845703125 * e1 ^ 10 + 0.31502723693847656 * e1 ^ 12 + _
             0.3839394450187683 * e1 ^ 14 + 0.44502072036266327 * e1 ^ 16
        A4 = 0.01922607421875 * e1 ^ 8 + 0.0528717041015625 * e1 ^ 10 + 0.09450817108154297 * e1 ^ 12 + 0.13961434364318848 * e1 ^ 14 + _
             0.1854253001511097 * e1 ^ 16
        A5 = 0.00528717041015625 * e1 ^ 10 + 0.017183303833007812 * e1 ^ 12 + 0.03490358591079712 * e1 ^ 14 + 0.05705393850803375 * e1 ^ 16
        A6 = 0.0014319419860839844 * e1 ^ 12 + 0.005369782447814941 * e1 ^ 14 + 0.012225843966007233 * e1 ^ 16
        A7 = 0.00038355588912963867 * e1 ^ 14 + 0.0016301125288009644 * e1 ^ 16
        A8 = 0.00010188203305006027 * e1 ^ 16


        ' a(1−e1²) is the common factor of every term in the series.
        Temp = a * (1 - e1 ^ 2)

        ' Signs alternate by harmonic. At faiN = 0 every sine is zero, so S = 0.
        S = Temp * A0 * faiN - _
                 Temp * (A1 / 2) * Math.Sin(2 * faiN) + _
                 Temp * (A2 / 4) * Math.Sin(4 * faiN) - _
                 Temp * (A3 / 6) * Math.Sin(6 * faiN) + _
                 Temp * (A4 / 8) * Math.Sin(8 * faiN) - _
                 Temp * (A5 / 10) * Math.Sin(10 * faiN) + _
                 Temp * (A6 / 12) * Math.Sin(12 * faiN) - _
                 Temp * (A7 / 14) * Math.Sin(14 * faiN) + _
                 Temp * (A8 / 16) * Math.Sin(16 * faiN)

        Return S

    End Function

    Private Sub 緯度経度入力(ByVal s As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged, TextBox3.TextChanged
        ' IsNumeric guards the CDbl below, so partial or blank input clears the label instead of
        ' throwing.
        If IsNumeric(TextBox3.Text) Then
            Dim Lat As Double
            Lat = CDbl(TextBox3.Text)
            Dim d1 As Int16
            Dim m1 As Int16
            Dim s1 As Double

            ' Degrees, minutes and seconds come from successive truncation. For example, 35.6834
            ' gives d1 = 35; 0.6834·60 = 41.004 gives m1 = 41; 0.004·60 = 0.24 gives s1.
            d1 = CType(Math.Truncate(Lat), Int16)
            m1 = CType(Math.Truncate((Lat - d1) * 60.0), Int16)
            s1 = ((Lat - d1) * 60.0 - m1) * 60.0
            Label8.Text = d1 & "°" & Format(m1, "00") & "’" & Format(s1, "00.00") & Chr(&H8168)

        Else
            Label8.Text = ""
        End If

        If IsNumeric(TextBox4.Text) Then
            Dim Lon As Double
            Lon = CDbl(TextBox4.Text)
            Dim d1 As Int16
            Dim m1 As Int16
            Dim s1 As Single

            d1 = CType(Math.Truncate(Lon), Int16)
            m1 = CType(Math.Truncate((Lon - d1) * 60.0), Int16)
            s1 = CType(((Lon - d1) * 60.0 - m1) * 60.0, Single)
            Label9.Text = d1 & "°" & Format(m1, "00") & "’" & Format(s1, "00.00") & Chr(&H8168)

        Else
            Label9.Text = ""
        End If

        ' The map buttons are enabled only when both boxes parse. 地図表示 depends on this, because it
        ' calls CDbl on both texts without a check.
        If IsNumeric(TextBox3.Text) AndAlso IsNumeric(TextBox4.Text) Then
            ButY.Enabled = True
            ButG.Enabled = True
            ButM.Enabled = True
            ButGoo.Enabled = True
        Else
            ButY.Enabled = False
            ButG.Enabled = False
            ButM.Enabled = False
            ButGoo.Enabled = False
        End If
    End Sub

    '■地図表示
    Private Sub 地図表示(ByVal s As System.Object, ByVal e As System.EventArgs) Handles ButY.Click, ButG.Click, ButM.Click, ButGoo.Click
        ' Reached only from the four buttons, which 緯度経度入力 keeps disabled unless both texts are
        ' numeric.
        Dim latLon As xy
        latLon.x = CDbl(TextBox3.Text)
        latLon.y = CDbl(TextBox4.Text)

        Dim latD As Int16
        Dim latM As Int16
        Dim latS As Single

        latD = CType(Math.Truncate(latLon.x), Int16)
        latM = CType(Math.Truncate((latLon.x - latD) * 60.0), Int16)
        latS = CType(((latLon.x - latD) * 60.0 - latM) * 60.0, Single)

        Dim lonD As Double
        Dim lonM As Double
        Dim lonS As Double

        lonD = Math.Truncate(latLon.y)
        lonM = Math.Truncate((latLon.y - lonD) * 60.0)
        lonS = ((latLon.y - lonD) * 60.0 - lonM) * 60.0


        Dim url As String = ""

        ' s is an Object, so .name is resolved late-bound, and the control names select the URL
        ' format.
        If s.name = "ButG" Then
            url = "http://maps.google.co.jp/maps?z=17&ll=#NLAT#,#ELON#"
            url = Replace(url, "#NLAT#", TextBox3.Text)
            url = Replace(url, "#ELON#", TextBox4.Text)

        ElseIf s.name = "ButY" Then
            ' http://map.yahoo.co.jp/pl?sc=3&mode=map&type=scroll&lat=35.68344&lon=139.76
            url = "http://map.yahoo.co.jp/pl?sc=3&mode=map&type=scroll&lat=#NLAT#&lon=#ELON#"
            url = Replace(url, "#NLAT#", TextBox3.Text)
            url = Replace(url, "#ELON#", TextBox4.Text)

        ElseIf s.name = "ButM" Then
            ' This URL and the one below use the split DMS parts rather than decimal text. For
            ' example, 35.5, 139.75 gives nl=35/30/00.00&el=139/45/00.00.
            url = "http://www.mapion.co.jp/c/f?&grp=all&uc=1&scl=70000" & "&nl=" & _
                            latD & "/" & latM & "/" & Format(latS, "00.00") & _
                            "&el=" & lonD & "/" & lonM & "/" & Format(lonS, "00.00")

        ElseIf s.name = "ButGoo" Then
            'http://map.goo.ne.jp/map.php?MAP=E35.39.25.22N139.45.00.00
            url = "http://map.goo.ne.jp/map.php?MAP=E" & lonD & "." & lonM & "." & lonS & "N" & _
                            latD & "." & latM & "." & latS

        End If
        ' Hands the URL string to the shell, which opens it with the system's default handler.
        Process.Start(url)

    End Sub

    '基準値設定
    Private Sub 測地系選択(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' Both radio buttons raise CheckedChanged on a switch, so this can run twice in a row. It
        ' is harmless, because the result depends only on which one is checked.
        If RadioButton1.Checked = True Then
            '世界測地系
            f = 0.003352810681182319
            a = 6378137.0

        Else
            '日本測地系
            f = 0.0033427731799399794
            a = 6377397.155
        End If
        ' Recomputed from the new f, so Calcfai1, CalcN and CalcS see a consistent ellipsoid on
        ' the next calculation.
        e1 = Math.Sqrt(2 * f - (f ^ 2))
        e2 = Math.Sqrt(2 * (1 / f) - 1) / ((1 / f) - 1)
    End Sub

    Private Sub 地図で選択(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Dialog1 is the default form instance, so the TextBox1 read after the dialog closes still
        ' holds the text it had when closed.
        If My.Forms.Dialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Select Case My.Forms.Dialog1.TextBox1.Text
                Case "　Ⅰ系"
                    ComboBox1.SelectedIndex = 0
                Case "　Ⅱ系"
                    ComboBox1.SelectedIndex = 1
                Case "　Ⅲ系"
                    ComboBox1.SelectedIndex = 2
                Case "　Ⅳ系"
                    ComboBox1.SelectedIndex = 3
                Case "　Ⅴ系"
                    ComboBox1.SelectedIndex = 4
                Case "　Ⅵ系"
                    ComboBox1.SelectedIndex = 5
                Case "　Ⅶ系"
                    ComboBox1.SelectedIndex = 6
                Case "　Ⅷ系"
                    ComboBox1.SelectedIndex = 7
                Case "　Ⅸ系"
                    ComboBox1.SelectedIndex = 8
                Case "　Ⅹ系"
                    ComboBox1.SelectedIndex = 9
                Case "ⅩⅠ系"
                    ComboBox1.SelectedIndex = 10
                Case "ⅩⅡ系"
                    ComboBox1.SelectedIndex = 11
                Case "ⅩⅢ系"
                    ComboBox1.SelectedIndex = 12
                Case "ⅩⅣ系"
                    ComboBox1.SelectedIndex = 13
                Case "ⅩⅤ系"
                    ComboBox1.SelectedIndex = 14
                Case "ⅩⅥ系"
                    ComboBox1.SelectedIndex = 15
                Case "ⅩⅦ系"
                    ComboBox1.SelectedIndex = 16
                Case "ⅩⅧ系"
                    ComboBox1.SelectedIndex = 17
                Case "ⅩⅨ系"
                    ComboBox1.SelectedIndex = 18
                ' Unrecognised text clears the selection, so a later Calc click shows the position
                ' prompt instead of using a stale zone.
                Case Else
                    ComboBox1.SelectedIndex = -1
            End Select
        End If

    End Sub

End Class
