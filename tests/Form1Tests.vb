Imports System.Threading
Imports System.Windows.Forms
Imports Sys
Imports Xunit

Public Class Form1Tests

    <Fact>
    Public Sub StartOpensForm1WithItsSixBoxes()
        Dim Title As String = Nothing
        Dim Boxes, Labels As Integer
        ' On the first idle message of the loop started by the entry point, this reads the first
        ' open form's title and counts its direct TextBox and Label children. It then closes the
        ' form, which ends the loop so that Invoke returns.
        Dim Check As EventHandler =
            Sub(sender, e)
                Dim Main = Application.OpenForms(0)
                Title = Main.Text
                Boxes = Main.Controls.OfType(Of TextBox).Count()
                Labels = Main.Controls.OfType(Of Label).Count()
                Main.Close()
            End Sub
        AddHandler Application.Idle, Check
        ' Invoke blocks until the application's message loop exits, passing an empty string array
        ' as the argument list.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        ' Detaching keeps later tests' idle messages from closing their forms.
        RemoveHandler Application.Idle, Check

        Assert.Equal("PXI1010_直线S曲线2轴同时启动", Title)
        Assert.Equal(6, Boxes)
        Assert.Equal(6, Labels)
    End Sub

    <Fact>
    Public Sub MoveShowsLiveReadoutAndStopsWhenTheFormCloses()
        Dim Form As New Form1()
        Form.Show()
        ' Pumping messages for one second, rather than sleeping once, lets the form's handlers run
        ' and refresh the readout boxes.
        Dim Until = DateTime.Now.AddSeconds(1)
        While DateTime.Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        End While

        ' Readouts strictly inside 1..139999 and 1..109999 mean each axis has moved but is still
        ' short of those bounds.
        Dim ShownX = CInt(Form.TextBox_AD2.Text), ShownY = CInt(Form.TextBox_AD5.Text)
        Assert.Equal("8000", Form.TextBox_AD0.Text)
        Assert.Equal("0", Form.TextBox_AD1.Text)
        Assert.InRange(ShownX, 1, 139999)
        Assert.Equal("8000", Form.TextBox_AD3.Text)
        Assert.Equal("0", Form.TextBox_AD4.Text)
        Assert.InRange(ShownY, 1, 109999)

        Form.Close()
        ' After closing, a new device handle must read zero from ART1010_ReadCV and an unchanged
        ' ART1010_ReadLP across 200 ms, at or past the last shown value and below the bound.
        Dim hDevice = ART1010_CreateDevice(0)
        Thread.Sleep(500)
        Dim X = ART1010_ReadLP(hDevice, ART1010_XAXIS)
        Dim Y = ART1010_ReadLP(hDevice, ART1010_YAXIS)
        Thread.Sleep(200)
        Assert.Equal(0, ART1010_ReadCV(hDevice, ART1010_XAXIS))
        Assert.Equal(0, ART1010_ReadCV(hDevice, ART1010_YAXIS))
        Assert.Equal(X, ART1010_ReadLP(hDevice, ART1010_XAXIS))
        Assert.Equal(Y, ART1010_ReadLP(hDevice, ART1010_YAXIS))
        Assert.InRange(X, ShownX, 139999)
        Assert.InRange(Y, ShownY, 109999)
    End Sub

End Class
