Imports System.Threading

' Drives Samp as the program shows it, on the driver stand-in's board table RSPORTUI_BOARDS.
Public Class SampTests
    Implements IDisposable

    ''' <summary>
    ''' Two boards: board 2 with COM3 and COM4 on cables 1 and 2, and board 5 with COM7 on cable 3;
    ''' a 0 marks an empty slot, as the tests below expect.
    ''' </summary>
    Private Const TwoBoards As String = "2:3,4,0,0;5:0,0,7,0"
    Private window As Samp
    Private ReadOnly dialogsShown As New List(Of String)

    ' Shows Samp on the table boards (Nothing: no driver), pressing OK on each dialog that it shows.
    Private Sub Start(ByVal boards As String)
        Environment.SetEnvironmentVariable("RSPORTUI_BOARDS", boards)
        window = New Samp
        ' The watcher has to run before Show, because the dialogs appear modally while Show is
        ' still running; leaving the Using stops it, so later dialogs are not answered.
        Using WhenShown(Function(shown) TypeOf shown Is Dialog1 OrElse TypeOf shown Is Dialog2,
                        Sub(shown)
                            dialogsShown.Add(shown.Name)
                            DirectCast(shown.Controls("OK_Button"), Button).PerformClick()
                        End Sub)
            window.Show()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' window stays Nothing in tests that never call Start, such as Cancel_EndsTheProgram.
        If window IsNot Nothing Then window.Dispose()
    End Sub

    <Fact>
    Public Sub Start_ListsEachPortAndShowsTheFirstOnesBoardAndCable()
        Start(TwoBoards)
        ' Ports are listed board by board and cable by cable, and zero slots are skipped, so the
        ' list is 3, 4, 7.
        Assert.Equal({"COM3", "COM4", "COM7"}, window.CCom.Items.Cast(Of String)())
        Assert.Equal("COM3", window.CCom.Text)
        Assert.Equal(" 2", window.LBoard.Text)
        Assert.Equal("Port 1", window.LCable.Text)
        Assert.Empty(dialogsShown)
    End Sub

    <Fact>
    Public Sub Start_WithNoPort_ShowsDialog1()
        Start("2:0,0,0,0")
        Assert.Equal({"Dialog1"}, dialogsShown)
        Assert.Empty(window.CCom.Items)
    End Sub

    <Fact>
    Public Sub ChoosingAPort_ShowsItsBoardAndCable_OrBlanksWhenTheDriverSaysNo()
        Start(TwoBoards)
        ' Setting SelectedItem runs the selection handler at once, so the labels can be checked on
        ' the next line.
        window.CCom.SelectedItem = "COM7"
        Assert.Equal(" 5", window.LBoard.Text)
        Assert.Equal("Port 3", window.LCable.Text)

        ' Changing the table after start makes COM4 unknown, because board 9 holds only COM1; the
        ' lookup for COM4 then fails and both labels are blanked.
        Environment.SetEnvironmentVariable("RSPORTUI_BOARDS", "9:1,0,0,0")
        window.CCom.SelectedItem = "COM4"
        Assert.Equal("", window.LBoard.Text)
        Assert.Equal("", window.LCable.Text)
    End Sub

    <Fact>
    Public Sub ChoosingABoard_ShowsThePortOfEachCable_HidingEmptySlots()
        Start(TwoBoards)
        Assert.Equal({" 2", " 5"}, window.CBoard.Items.Cast(Of String)())
        window.CBoard.SelectedItem = " 5"
        Assert.Equal("COM 7", window.LPort3.Text)
        Assert.Equal({False, False, True, False}, {window.LPort1.Visible, window.LPort2.Visible, window.LPort3.Visible, window.LPort4.Visible})
        Assert.Equal({False, False, True, False}, {window.Label1.Visible, window.Label2.Visible, window.Label3.Visible, window.Label4.Visible})

        ' Board 2 is no longer in the new table, so its cable 3 slot is hidden along with its
        ' caption.
        Environment.SetEnvironmentVariable("RSPORTUI_BOARDS", "9:1,0,0,0")
        window.CBoard.SelectedItem = " 2"
        Assert.False(window.LPort3.Visible Or window.Label3.Visible)
    End Sub

    <Fact>
    Public Sub Start_WithNoDriver_ShowsDialog2()
        ' With no table there are no ports, so Dialog1 comes first, and then Dialog2 reports the
        ' missing driver; the order is asserted.
        Start(Nothing)
        Assert.Equal({"Dialog1", "Dialog2"}, dialogsShown)
    End Sub

    <Fact>
    Public Sub Cancel_EndsTheProgram()
        Environment.SetEnvironmentVariable("RSPORTUI_BOARDS", TwoBoards)
        ' Application.Run needs a thread with its own message loop. Cancel is clicked once the
        ' form is shown, and if it did not end the program, Run would never return and Join would
        ' fail after 10 s.
        Dim program As New Thread(Sub()
                                      Dim main As New Samp
                                      AddHandler main.Shown, Sub() main.Cancel.PerformClick()
                                      Application.Run(main)
                                  End Sub)
        program.Start()
        Assert.True(program.Join(10000))
    End Sub

End Class
