' A form for editing a 20×20 stage of clickable labels and for saving or loading it as a
' comma-separated file in one of five slots. Radio buttons choose the paint mode (BlockColor) and
' the slot (StageSelect). A label click paints its cell or, in mode 4, places the player's 2×2
' block, whose top-left index is kept in PlayerHozon, with 400 meaning none. Saving runs StageSet
' to turn colours into codes inside a walled 22×22 Stage grid and mark 2×2 spawn spots, then
' AroundDelete to unmark spots near the player, before Hozon writes the file. Loading reads the
' file back into Stage and repaints the labels from the codes.
Imports System.IO
Imports System.Text
Public Class MakeStage
    ''' <summary>
    ''' One label per cell, 400 in all; index i sits in screen column Int(i / 20) and row i Mod 20.
    ''' </summary>
    Dim BlockLabels() As Label
    ''' <summary>
    ''' Current paint mode set by the radio buttons: 1 floor (blue), 2 wall (gray), 3 light gray, 4
    ''' place the player.
    ''' </summary>
    Dim BlockColor As Byte
    ''' <summary>
    ''' Index of the top-left cell of the player's 2×2 block; 400, one past the last label, means no
    ''' player is placed.
    ''' </summary>
    Dim PlayerHozon As Integer
    ''' <summary>
    ''' Cell codes with indices 0 to 21, a ring of walls around the 20×20 area: 0 floor, 1 wall, 2
    ''' player, 4 light gray, and 3 and 5 for floor and light gray cells marked as the top-left of a
    ''' 2×2 spawn spot.
    ''' </summary>
    Dim Stage(21, 21) As Byte
    ''' <summary>
    ''' Code produced by Henkan for one label.
    ''' </summary>
    Dim Suu As Byte
    ''' <summary>
    ''' Number of marked spawn spots, set by StageSet and lowered by AroundDelete.
    ''' </summary>
    Dim Count As Integer
    ''' <summary>
    ''' Slot number, 26 to 30, that forms the file name stage&lt;n&gt;.dat.
    ''' </summary>
    Dim StageSelect As Byte
    Private Sub MakeStage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Start in floor mode, in slot 26 and with no player.
        BlockColor = 1
        StageSelect = 26
        PlayerHozon = 400
        Call Block_Make()

    End Sub
    Private Sub Block_Make()
        Dim i As Integer

        Dim X, Y As Integer

        ReDim BlockLabels(399)                                                      'ラベルの数を指定した数にする。

        Me.SuspendLayout()                                                          'フォーム作成中のコントロールの追加による描画を

        For i = 0 To BlockLabels.Length - 1                                         'ラベルの数だけ繰り返し

            ' Example: i = 21 gives X = 1 * 30 + 21 = 51 and Y = 1 * 30 + 31 = 61, so each run of
            ' 20 labels fills one column.
            X = Int(i / 20) * 30 + 21                                               '行
            Y = (i Mod 20) * 30 + 31                                                '列

            BlockLabels(i) = New Label                                              'ラベルを追加

            BlockLabels(i).Text = ""                                                '表示するテキストを設定
            BlockLabels(i).BackColor = Color.Gray                                   'ラベルの背景色を設定
            BlockLabels(i).BorderStyle = BorderStyle.FixedSingle                    'ブロックの間にスペースを入れる
            BlockLabels(i).Size = New Size(30, 30)                                  '幅と高さ

            BlockLabels(i).Location = New Point(X, Y)                               '自動的に、追加順にタブオーダーが設定される

            BlockLabels(i).Visible = True                                           '表示されている状態にする。

            BlockLabels(i).TabIndex = i                                             'ブロックを判別する為にTabIndexに番号を指定(blockLabels_Click参照)
            AddHandler BlockLabels(i).Click, AddressOf blockLabels_Click            'ブロックにクリックイベントハンドラを追加する。
        Next i

        Me.Controls.AddRange(BlockLabels)                                           'フォームにラベル達を追加。

        Me.ResumeLayout(False)                                                      'レイアウトを実行する。
    End Sub

    ''' <summary>
    ''' Paints the clicked cell in the current mode, but a cell of the player's block (yellow or
    ''' light yellow) is not repainted by a click; mode 4 paints nothing here and moves the player
    ''' instead.
    ''' </summary>
    Private Sub blockLabels_Click(sender As Object, e As EventArgs)

        Dim label As Integer = CType(sender, Label).TabIndex

        If BlockLabels(label).BackColor <> Color.Yellow And BlockLabels(label).BackColor <> Color.LightYellow Then
            Select Case (BlockColor)
                Case 1
                    CType(sender, Label).BackColor = Color.Blue
                Case 2
                    CType(sender, Label).BackColor = Color.Gray
                Case 3
                    CType(sender, Label).BackColor = Color.LightGray
            End Select
        End If

        If BlockColor = 4 Then
            ' The block also covers i + 1, i + 20 and i + 21, so the anchor may not be in the last
            ' column (i >= 380) or the bottom row (i Mod 20 = 19); 379 is refused, 378 is
            ' accepted.
            If label < 380 And label Mod 20 < 19 Then
                Call Player_Set(label)
            End If
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        BlockColor = 1
    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        BlockColor = 2
    End Sub
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        BlockColor = 3
    End Sub
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        BlockColor = 4
    End Sub
    '*********************************************参照場所を設定
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        StageSelect = 26
    End Sub
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        StageSelect = 27
    End Sub
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        StageSelect = 28
    End Sub
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        StageSelect = 29
    End Sub
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        StageSelect = 30
    End Sub
    '*********************************************
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Every cell becomes floor, which overwrites the player's block, so PlayerHozon returns to
        ' the no-player value; Button2 and Button3 do the same with wall and light gray.
        For i = 0 To 399
            BlockLabels(i).BackColor = Color.Blue
        Next
        PlayerHozon = 400
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        For i = 0 To 399
            BlockLabels(i).BackColor = Color.Gray
        Next
        PlayerHozon = 400
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        For i = 0 To 399
            BlockLabels(i).BackColor = Color.LightGray
        Next
        PlayerHozon = 400
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call StageLoad()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Saving needs a placed player. StageSet must run before AroundDelete, since it builds the
        ' codes and the Count that AroundDelete lowers; the file is written only if at least one
        ' spawn spot is left.
        If PlayerHozon <> 400 Then
            Call StageSet()
            Call AroundDelete()
            If Count = 0 Then
                MsgBox("ウイルス・アイテム・ソフトウェアが出現できるスペースがありません。" & vbCrLf &
                   "プレイヤーの上下左右５マス以外に「2マス×2マスの床」,または「2マス×2マスの通れる壁」を配置してください")
            Else
                Call Hozon()
                MsgBox("保存が完了しました")
            End If
        Else
            MsgBox("プレイヤーを配置してください")
        End If
    End Sub
    ''' <summary>
    ''' Moves the player to anchor i: the old block, if any, is repainted as floor first, then i
    ''' becomes yellow and its three neighbours light yellow.
    ''' </summary>
    Private Sub Player_Set(ByVal i As Integer)
        If PlayerHozon <> 400 Then
            BlockLabels(PlayerHozon).BackColor = Color.Blue
            BlockLabels(PlayerHozon + 1).BackColor = Color.Blue
            BlockLabels(PlayerHozon + 20).BackColor = Color.Blue
            BlockLabels(PlayerHozon + 21).BackColor = Color.Blue
        End If
        BlockLabels(i).BackColor = Color.Yellow
        BlockLabels(i + 1).BackColor = Color.LightYellow
        BlockLabels(i + 20).BackColor = Color.LightYellow
        BlockLabels(i + 21).BackColor = Color.LightYellow
        PlayerHozon = i
    End Sub
    '***********************************************************************ここから保存データ書き込み
    Private Sub StageSet()
        Dim i As Integer
        Dim X, Y As Byte
        ' Fill the whole grid, border included, with walls; the label loop below overwrites only
        ' indices 1 to 20.
        For X = 0 To 21
            For Y = 0 To 21
                Stage(X, Y) = 1
            Next Y
        Next X
        For i = 0 To 399
            Call Henkan(i)
            ' Label i goes to Stage(i Mod 20 + 1, Int(i / 20) + 1); for example i = 21 lands in
            ' Stage(2, 2).
            Y = Int(i / 20) + 1
            X = i Mod 20 + 1
            Stage(X, Y) = Suu
        Next i
        Count = 0
        ' A cell becomes a spawn spot when it is floor (0) or light gray (4) and the other three
        ' cells of the 2×2 square toward higher indices are not walls; player and already marked
        ' cells count as open. Example: if labels 0, 1, 20 and 21 are all blue, Stage(1, 1)
        ' becomes 3 and Count rises by one. Index 20 is not checked, as its neighbours at 21 are
        ' border walls.
        For X = 1 To 19
            For Y = 1 To 19
                If Stage(X, Y) = 0 And Stage(X, Y + 1) <> 1 And Stage(X + 1, Y) <> 1 And Stage(X + 1, Y + 1) <> 1 Then
                    Stage(X, Y) = 3
                    Count += 1
                ElseIf Stage(X, Y) = 4 And Stage(X, Y + 1) <> 1 And Stage(X + 1, Y) <> 1 And Stage(X + 1, Y + 1) <> 1 Then
                    Stage(X, Y) = 5
                    Count += 1
                End If
            Next Y
        Next X
    End Sub
    Private Sub Henkan(ByVal i As Integer)
        ' Blue and light yellow both give 0, so the player's three non-anchor cells are saved as
        ' floor; a colour matching no branch leaves Suu unchanged.
        If BlockLabels(i).BackColor = Color.Blue Or BlockLabels(i).BackColor = Color.LightYellow Then                         '地面
            Suu = 0
        ElseIf BlockLabels(i).BackColor = Color.Gray Then                  '壁
            Suu = 1
        ElseIf BlockLabels(i).BackColor = Color.Yellow Then               'プレイヤー
            Suu = 2
        ElseIf BlockLabels(i).BackColor = Color.LightGray Then
            Suu = 4
        End If
    End Sub
    Private Sub AroundDelete()                                      'プレイヤー周りの特殊な配置を消す
        Dim Y, X As Integer
        Dim YMax As Integer
        Dim XMax As Integer
        Dim x2 As Byte
        Dim y2 As Byte
        ' The window starts five cells before the player's anchor on each axis and spans 11 cells.
        ' Example: PlayerHozon = 42 gives X = 2 - 5 = -3 and Y = 2 - 5 = -3, both raised to 0, so
        ' the window runs from 0 to 10 on both axes.
        X = Int(PlayerHozon / 20) - 5
        Y = PlayerHozon Mod 20 - 5

        ' A negative start would overflow the Byte loop variables below.
        If X < 0 Then
            X = 0
        End If
        If Y < 0 Then
            Y = 0
        End If
        XMax = X + 10
        If XMax > 19 Then
            XMax = 20
        End If
        YMax = Y + 10
        If YMax > 19 Then
            YMax = 19
        End If

        For y2 = Y To YMax
            For x2 = X To XMax
                ' Each removed mark turns 3 back into 0 or 5 into 4 and lowers Count, so Count
                ' ends as the number of spots left outside the window.
                If Stage(y2, x2) = 3 Then
                    Stage(y2, x2) = 0
                    Count -= 1
                ElseIf Stage(y2, x2) = 5 Then
                    Stage(y2, x2) = 4
                    Count -= 1
                End If
            Next x2
        Next y2
    End Sub
    Private Sub Hozon()
        Dim X, Y As Byte
        Dim HozonFile As StreamWriter                 '保存のStreamWriter宣言
        HozonFile = New StreamWriter("./date/stage/stage" & StageSelect & ".dat",
                                  False, Encoding.GetEncoding("shift_jis"))   '保存の書き込み
        ' Writes 22 lines of 22 values, one line per first index; after the inner loop Y is 21, so
        ' the last value of each line closes the line instead of taking a comma.
        For X = 0 To 21
            For Y = 0 To 20
                HozonFile.Write(Stage(X, Y) & ",")
            Next Y
            HozonFile.Write(Stage(X, Y) & vbCrLf)
        Next X
        HozonFile.Close()
    End Sub
    '***********************************************************************ここから保存データ読み込み
    Private Sub StageLoad()
        Dim StageFile As StreamReader
        Dim str As String
        Dim y As Byte
        Dim i As Integer
        Dim X As Byte
        ' A slot that has never been saved has no file: tell the user and leave the grid as it is.
        If Not File.Exists("./date/stage/stage" & StageSelect & ".dat") Then
            MsgBox("保存されたステージがありません")
            Exit Sub
        End If
        StageFile = New StreamReader("./date/stage/stage" & StageSelect & ".dat",
                                  Encoding.GetEncoding("Shift-JIS"))
        ' Each line fills row y of Stage from its comma-separated fields read through Val; a file
        ' written by Hozon has 22 lines of 22 fields.
        str = StageFile.ReadLine()
        y = 0
        Do While IsNothing(str) = False
            Dim data As String() = str.Split(",")
            For X = 0 To 21
                Me.Stage(y, X) = Val(data(X))
            Next
            y += 1
            str = StageFile.ReadLine()
        Loop
        StageFile.Close()

        ' Only the inner 20×20 cells are turned back into labels, inverting the mapping used in
        ' StageSet: Stage(X, y) goes to label (y - 1) * 20 + X - 1.
        For y = 1 To 20
            For X = 1 To 20
                i = (y - 1) * 20 + X - 1
                Call Henkan2(i, Me.Stage(X, y))
            Next X
        Next y
        ' The file stores the player's three extra cells as floor, so they are repainted light
        ' yellow around the anchor that Henkan2 found.
        BlockLabels(PlayerHozon + 1).BackColor = Color.LightYellow
        BlockLabels(PlayerHozon + 20).BackColor = Color.LightYellow
        BlockLabels(PlayerHozon + 21).BackColor = Color.LightYellow
    End Sub

    Private Sub Henkan2(ByVal i As Integer, ByVal j As Integer)
        ' Marks are dropped on display: 3 shows as floor and 5, like 4, as light gray; code 2 also
        ' records the player's anchor.
        If j = 0 Or j = 3 Then                          '地面
            BlockLabels(i).BackColor = Color.Blue
        ElseIf j = 1 Then               '壁
            BlockLabels(i).BackColor = Color.Gray
        ElseIf j = 2 Then               'プレイヤー
            BlockLabels(i).BackColor = Color.Yellow
            PlayerHozon = i
        ElseIf j > 3 Then
            BlockLabels(i).BackColor = Color.LightGray
        End If
    End Sub
End Class
