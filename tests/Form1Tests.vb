Imports System.IO
Imports Xunit

Public Class Form1Tests

    ''' <summary>
    ''' Creates the main form and shows it, so its startup code has run and the browser control
    ''' already holds the start page before any test reads it.
    ''' </summary>
    Private Shared Function OpenForm() As DenshiKokudoVB.Form1
        Dim form As New DenshiKokudoVB.Form1()
        form.Show()
        Return form
    End Function

    ' Clicks GeoJSON読み込み and answers the open-file dialog: with the file, or Cancel when it is Nothing.
    Private Shared Sub LoadGeoJson(form As DenshiKokudoVB.Form1, fileName As String)
        ' The file-button click does not return until its dialog closes, so this timer answers the
        ' dialog from the message loop, checking every 100 ms until a second form is open.
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Any open form other than the main one is taken to be the file dialog; until it
                ' appears the tick does nothing and polling goes on.
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                If dialog Is Nothing Then Return
                timer.Stop()
                If fileName IsNot Nothing Then
                    ' The editable combo box (DropDown style) is the file-name field, so typing
                    ' the path there selects the file.
                    dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                End If
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = If(fileName Is Nothing, "Cancel", "Open")).PerformClick()
            End Sub
        timer.Start()
        form.ToolStripButton3.PerformClick()
        ' The click has returned by now, meaning the dialog is closed, so the timer is no longer
        ' needed.
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub StartShowsKokudoPageAtDefaultPoint()
        Using form = OpenForm()
            Dim page = form.WebKitBrowser1.DocumentText
            Assert.Equal(New Drawing.Size(800, 600), form.Size)
            Assert.Contains("new webtis.Layer.BaseMap(""webtismap"")", page)
            ' The start page centres on longitude 139.352137 (initCX) and latitude 35.500364
            ' (initCY) until a button rebuilds it.
            Assert.Contains("var initCX = 139.352137;", page)
            Assert.Contains("var initCY = 35.500364;", page)
        End Using
    End Sub

    <Fact>
    Public Sub KokudoButtonCentresOnTypedPointAndKeepsPageOnBadLatitude()
        Using form = OpenForm()
            form.ToolStripTextBox1.Text = "34.25"
            form.ToolStripTextBox2.Text = "135.5"
            form.ToolStripButton2.PerformClick()
            Dim page = form.WebKitBrowser1.DocumentText
            Assert.Contains("var initCX = 135.5;", page)
            Assert.Contains("var initCY = 34.25;", page)

            form.ToolStripTextBox1.Text = "北緯"
            form.ToolStripButton2.PerformClick()
            ' Assert.Same checks for the identical string object, so this proves the page was not
            ' rebuilt when the latitude is not a number.
            Assert.Same(page, form.WebKitBrowser1.DocumentText)
        End Using
    End Sub

    <Fact>
    Public Sub GeoJsonButtonDrawsChosenFileAndCancelOrBadLatitudeKeepsIt()
        ' Random file names keep runs from clashing, and the Finally block deletes both files even
        ' when an assertion fails.
        Dim first = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".json")
        Dim second = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".json")
        File.WriteAllText(first, "{""name"":""a<b""}")
        File.WriteAllText(second, "{""type"":""FeatureCollection""}")
        Dim newLine = If(Environment.NewLine = vbLf, "\u000a", "\u000d\u000a")
        Try
            Using form = OpenForm()
                form.ToolStripTextBox1.Text = "34.25"
                LoadGeoJson(form, first)
                Dim page = form.WebKitBrowser1.DocumentText
                Assert.Contains("var featurecollection = ""{\u0022name\u0022:\u0022a\u003cb\u0022}" & newLine & """;", page)
                Assert.Contains("var initCY = 34.25;", page)
                Assert.Contains("new OpenLayers.Format.GeoJSON({internalProjection: projection900913, externalProjection: projection4326});", page)

                LoadGeoJson(form, second)
                page = form.WebKitBrowser1.DocumentText
                Assert.Contains("var featurecollection = ""{\u0022type\u0022:\u0022FeatureCollection\u0022}" & newLine & """;", page)

                ' Cancelling the dialog must leave the page from the second file in place.
                LoadGeoJson(form, Nothing)
                Assert.Same(page, form.WebKitBrowser1.DocumentText)

                form.ToolStripTextBox1.Text = "北緯"
                ' A bad latitude stops the page from being rebuilt even though a valid file was
                ' chosen.
                LoadGeoJson(form, first)
                Assert.Same(page, form.WebKitBrowser1.DocumentText)
            End Using
        Finally
            File.Delete(first)
            File.Delete(second)
        End Try
    End Sub

    <Fact>
    Public Sub MapClickShowsLatitudeAndLongitudeInStatusBar()
        Using form = OpenForm()
            ' The scripting object is held As Object, so MouseClick is late bound, just as page
            ' script would call it.
            Dim external As Object = form.WebKitBrowser1.ObjectForScripting
            external.MouseClick(35.25, 139.5)
            Assert.Equal("35.25", form.ToolStripStatusLabel2.Text)
            Assert.Equal("139.5", form.ToolStripStatusLabel4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PointButtonHandsMoveToPointToPageAndIgnoresEmptyLongitude()
        Using form = OpenForm()
            form.ToolStripTextBox1.Text = "34.25"
            form.ToolStripTextBox2.Text = "135.5"
            form.ToolStripTextBox3.Text = "駅'前"
            form.ToolStripButton1.PerformClick()
            Assert.EndsWith("moveToPoint(34.25,135.5,""駅\u0027前"");", form.WebKitBrowser1.Text)

            Dim shown = form.WebKitBrowser1.Text
            form.ToolStripTextBox2.Text = ""
            form.ToolStripButton1.PerformClick()
            ' With an empty longitude no script is sent, so the text stays exactly as it was.
            Assert.Equal(shown, form.WebKitBrowser1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GoogleMapButtonCentresOnTypedPointAndKeepsPageOnBadLongitude()
        Using form = OpenForm()
            form.ToolStripTextBox1.Text = "34.25"
            form.ToolStripTextBox2.Text = "135.5"
            form.ToolStripButton4.PerformClick()
            Dim page = form.WebKitBrowser1.DocumentText
            Assert.Contains("map.mapTypes.set(""cj4japan"", new CJ4MapType());", page)
            Assert.Contains("center: new google.maps.LatLng(34.25,135.5),", page)

            form.ToolStripTextBox2.Text = "東経"
            form.ToolStripButton4.PerformClick()
            ' A non-numeric longitude leaves the map page as the same string object.
            Assert.Same(page, form.WebKitBrowser1.DocumentText)
        End Using
    End Sub

End Class
