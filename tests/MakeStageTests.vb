' Drives the MakeStage form as a user does: radio buttons, buttons, and clicks on the grid's cells.
' It saves and loads in the test's output folder, where the build copies date/stage.
Public Class MakeStageTests
    Implements IDisposable

    Private ReadOnly Form As MakeStage
    ''' <summary>
    ''' Grid cells in TabIndex order. From the positions asserted in the start test, cells are 30 px
    ''' apart and index i sits in column i \ 20, row i Mod 20, so cell 45 is column 2, row 5.
    ''' </summary>
    Private ReadOnly Cells() As Label

    Public Sub New()
        ' The tests' relative paths such as date/stage/stage26.dat resolve against the current
        ' directory, so it is pointed at the output folder before the form is built.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Form = New MakeStage()
        ' PerformClick raises Click only on a button that can be selected, which needs the form
        ' shown.
        Form.Show()
        Cells = GridOf(Form)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    Private Sub Check(name As String)
        CType(Form.Controls.Find(name, True)(0), RadioButton).Checked = True
    End Sub

    Private Sub Press(name As String)
        CType(Form.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    Private Sub ClickCell(i As Integer)
        ' Label has no PerformClick and OnClick is protected, so reflection raises the same Click
        ' a user's click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cells(i), {EventArgs.Empty})
    End Sub

    ' Presses a button that shows a MsgBox, closes the box from a timer and returns its text.
    Private Function PressForMessage(name As String) As String
        Dim message As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Any open form other than the editor is taken to be the message box. ToArray
                ' snapshots the list because Close changes Application.OpenForms during the loop.
                For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f IsNot Form).ToArray()
                    message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                    box.Close()
                    timer.Stop()
                Next
            End Sub
        timer.Start()
        ' The message box is modal, so Press returns only after the timer's handler has read and
        ' closed it, and the timer can then be disposed.
        Press(name)
        timer.Dispose()
        Return message
    End Function

    Private Function Colors() As Color()
        Return Cells.Select(Function(c) c.BackColor).ToArray()
    End Function

    Private Sub PlaceOnFloor(player As Integer)
        ' Filling with Button1 paints every cell blue first, so RadioButton4, the player brush,
        ' drops its 2x2 block onto floor.
        Press("Button1")
        Check("RadioButton4")
        ClickCell(player)
    End Sub

    ' The player at 45, a wall at 300 and a passable wall at 200, on floor.
    Private Sub DrawPlayerWallAndPassableWall()
        PlaceOnFloor(45)
        Check("RadioButton2")
        ClickCell(300)
        Check("RadioButton3")
        ClickCell(200)
    End Sub

    Private Shared Function GridOf(shown As Form) As Label()
        ' Cells are told apart from other labels only by their empty text.
        Return shown.Controls.OfType(Of Label)().Where(Function(l) l.Text = "").OrderBy(Function(l) l.TabIndex).ToArray()
    End Function

    <Fact>
    Public Sub StartOpensTheFormWithItsGrid()
        ' The True argument allows the non-public constructor, and OnCreateMainForm builds the
        ' form the application starts with.
        Dim application = Activator.CreateInstance(GetType(MakeStage).Assembly.GetType("WindowsApplication1.My.MyApplication"), True)
        application.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(application, Nothing)
        Dim main = CType(application.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(application), Form)
        main.Show()
        Dim grid = GridOf(main)
        Assert.IsType(Of MakeStage)(main)
        Assert.NotNull(main.BackgroundImage)
        Assert.Equal(400, grid.Length)
        Assert.All(grid, Sub(c) Assert.Equal(Color.Gray, c.BackColor))
        Assert.Equal(New Point(81, 181), grid(45).Location)
        Assert.Equal(New Point(591, 601), grid(399).Location)
        Assert.Equal(400, grid.Select(Function(c) c.Location).Distinct().Count())
        Assert.Equal({"Stage1", "Stage2", "Stage3", "Stage4", "Stage5"}, (From i In Enumerable.Range(5, 5) Select main.Controls.Find("RadioButton" & i, True)(0).Text).ToArray())
        Assert.Equal(5, (From i In Enumerable.Range(1, 5) Where main.Controls.Find("Button" & i, True)(0).Visible).Count())
        main.Dispose()
    End Sub

    <Fact>
    Public Sub BrushesPaintACellButNotThePlayer()
        ' RadioButton1 paints blue, RadioButton2 gray and RadioButton3 light gray. Blue comes last
        ' again to show a brush paints over another colour.
        Dim brushes = {("RadioButton1", Color.Blue), ("RadioButton2", Color.Gray), ("RadioButton3", Color.LightGray), ("RadioButton1", Color.Blue)}
        For Each brush In brushes
            Check(brush.Item1)
            ClickCell(7)
            Assert.Equal(brush.Item2, Cells(7).BackColor)
        Next
        PlaceOnFloor(0)
        Check("RadioButton2")
        ' The player's block at 0 covers cells 0, 1, 20 and 21, so the wall brush leaves both the
        ' yellow and the light yellow cells unchanged.
        ClickCell(0)
        ClickCell(21)
        Assert.Equal(Color.Yellow, Cells(0).BackColor)
        Assert.Equal(Color.LightYellow, Cells(21).BackColor)
    End Sub

    <Fact>
    Public Sub PlayerIsPlacedMovedAndKeptInsideTheGrid()
        PlaceOnFloor(45)
        ' At 45 the block spans columns 2 to 3 and rows 5 to 6, so it covers 45, 46, 65 and 66.
        Assert.Equal({Color.Yellow, Color.LightYellow, Color.LightYellow, Color.LightYellow}, {Cells(45).BackColor, Cells(46).BackColor, Cells(65).BackColor, Cells(66).BackColor})
        ClickCell(100)
        Assert.Equal(Color.Yellow, Cells(100).BackColor)
        ' Moving the player returns the old block to floor blue.
        Assert.All({45, 46, 65, 66}, Sub(i) Assert.Equal(Color.Blue, Cells(i).BackColor))
        Dim before = Colors()
        ' Cell 19 is in the last row and 385 in the last column, where a 2x2 block would leave the
        ' grid, so both clicks change nothing.
        ClickCell(19)
        ClickCell(385)
        Assert.Equal(before, Colors())
    End Sub

    <Fact>
    Public Sub FillButtonsPaintEveryCellAndRemoveThePlayer()
        ' The seeded file shows that a refused save does not overwrite the slot selected when the
        ' form opens.
        File.WriteAllText("date/stage/stage26.dat", "kept")
        For Each fill In {("Button2", Color.Gray), ("Button3", Color.LightGray), ("Button1", Color.Blue)}
            PlaceOnFloor(0)
            Press(fill.Item1)
            Assert.All(Colors(), Sub(c) Assert.Equal(fill.Item2, c))
            Assert.Equal("プレイヤーを配置してください", PressForMessage("Button5"))
        Next
        Assert.Equal("kept", File.ReadAllText("date/stage/stage26.dat"))
    End Sub

    <Fact>
    Public Sub EachSlotSavesToItsOwnFile()
        PlaceOnFloor(0)
        For slot = 0 To 4
            ' Deleting first lets the file count grow by exactly one per slot.
            File.Delete("date/stage/stage" & (26 + slot) & ".dat")
        Next
        For slot = 0 To 4
            ' RadioButton5 to RadioButton9 select the files stage26 to stage30.
            Check("RadioButton" & (5 + slot))
            Assert.Equal("保存が完了しました", PressForMessage("Button5"))
            Assert.Equal(slot + 1, Directory.GetFiles("date/stage", "stage*.dat").Length)
            Assert.True(File.Exists("date/stage/stage" & (26 + slot) & ".dat"))
        Next
    End Sub

    <Fact>
    Public Sub SaveWritesTheStageWithBorderAndSpawnMarkers()
        DrawPlayerWallAndPassableWall()
        Check("RadioButton6")
        Assert.Equal("保存が完了しました", PressForMessage("Button5"))
        Dim expected = {"1111111111111111111111",
                        "1000000000053330133301",
                        "1000000000033333333301",
                        "1000000000033333333301",
                        "1000000000033333333301",
                        "1000000000033333333301",
                        "1002000000033333333301",
                        "1000000000033333333301",
                        "1000000000033333333301",
                        "1000000000033333333301",
                        "1000000000033333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1333333333333333333301",
                        "1000000000000000000001",
                        "1111111111111111111111"}
        ' Each expected row is split into single digits joined by commas, the format the saved
        ' lines are compared in.
        Assert.Equal(expected.Select(Function(row) String.Join(",", row.Select(Function(value) CStr(value)))).ToArray(), File.ReadAllLines("date/stage/stage27.dat"))
    End Sub

    <Fact>
    Public Sub SaveRefusesWhenTheOnlySpawnSpaceIsNearThePlayer()
        File.WriteAllText("date/stage/stage26.dat", "kept")
        Press("Button2")
        Check("RadioButton4")
        ClickCell(0)
        Check("RadioButton1")
        ' Everything else is wall, so floor exists only at cells 60, 61, 80 and 81, columns 3 to 4
        ' beside the player at 0.
        For Each i In {60, 61, 80, 81}
            ClickCell(i)
        Next
        Assert.StartsWith("ウイルス・アイテム・ソフトウェアが出現できるスペースがありません", PressForMessage("Button5"))
        Assert.Equal("kept", File.ReadAllText("date/stage/stage26.dat"))
    End Sub

    <Fact>
    Public Sub LoadBringsTheSavedStageBack()
        DrawPlayerWallAndPassableWall()
        Check("RadioButton7")
        Assert.Equal("保存が完了しました", PressForMessage("Button5"))
        Dim saved = Colors()
        Press("Button2")
        ' Button2 turns every cell into wall, so only a load from the RadioButton7 slot can bring
        ' the saved colours back.
        Press("Button4")
        Assert.Equal(saved, Colors())
        File.Delete("date/stage/stage28.dat")
        ' With the slot's file gone, loading shows a message and leaves the grid as it was.
        Assert.Equal("保存されたステージがありません", PressForMessage("Button4"))
        Assert.Equal(saved, Colors())
    End Sub
End Class
