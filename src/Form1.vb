' A Windows form that hosts a WebKit browser control and fills it with map pages built as HTML
' strings in code. The latitude and longitude come from two toolbar text boxes, which each button
' parses with the invariant culture. Three of the buttons replace the whole page: an OpenLayers
' tile map, the same map with a GeoJSON file drawn over it, or a Google Maps page with an extra
' tile layer. Another button runs moveToPoint in the current page to recenter it and add a marker.
' Because the form is the page's script object, a click on the first map calls back into
' MouseClick, and the status bar shows the point.
Option Strict On
Option Explicit On
Imports System.Globalization
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Holds the text of the last GeoJSON file chosen in ToolStripButton3_Click. OpenLayersGeoJson
    ''' reads it, so it must be filled before that function is called; it starts empty, which embeds
    ''' an empty string literal.
    ''' </summary>
    Dim stResult As String = String.Empty

    ''' <summary>
    ''' The order matters: the size is set first, then the scripting object, then the first page is
    ''' loaded, so window.external already points at this form when the page script runs.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        '最初に画面の大きさを設定する
        Width = 800
        Height = 600

        'ページのスクリプトから window.external として呼ばれる
        WebKitBrowser1.ObjectForScripting = Me

        ' Raises the same handler as the toolbar button, so a map appears at startup from whatever
        ' the two text boxes hold; if they don't parse, the browser stays blank.
        ToolStripButton2.PerformClick()

    End Sub

    '電子国土表示（OpenLayersVersion2 スタイル）
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        'DocumentTextが表示するHTML
        Dim strLat As String = ToolStripTextBox1.Text
        Dim strLng As String = ToolStripTextBox2.Text
        ' When the text is not a number, the page already shown stays in place.
        Dim lat, lng As Double
        If Not Double.TryParse(strLat, NumberStyles.Float, CultureInfo.InvariantCulture, lat) OrElse Not Double.TryParse(strLng, NumberStyles.Float, CultureInfo.InvariantCulture, lng) Then Return
        ' Assigning DocumentText replaces the whole page, so markers placed with moveToPoint and
        ' the current zoom and position are lost and init runs again.
        WebKitBrowser1.DocumentText = kokudoOpenLayers2(lat, lng)
    End Sub

    ''' <summary>
    ''' Returns a complete HTML page whose map script is centred on the given point at zoom 4; the
    ''' click handler it contains calls the public MouseClick on this form.
    ''' </summary>
    Private Function kokudoOpenLayers2(ByRef lat As Double, ByRef lng As Double) As String
        Dim html As String = ""
        html += "<html>" & vbCrLf
        html += "<head>" & vbCrLf
        html += "<script type=""text/javascript"" src=""http://scripts.example/OpenLayers-2.11/OpenLayers.js"" charset=""UTF-8""></script>" & vbCrLf
        html += "<script type=""text/javascript"" src=""http://scripts.example/v4source/webtis_v4.js"" charset=""UTF-8""></script>" & vbCrLf
        ' Unlike the other lines, this one adds no line break; HTML doesn't need one between tags.
        html += "<link rel=""stylesheet"" href=""http://openlayers.org/api/theme/default/style.css"" type=""text/css"" />"
        html += "<script type=""text/javascript"">" & vbCrLf
        html += "var map = null;" & vbCrLf
        html += "var markers = null;" & vbCrLf
        '初期表示位置
        html += "var initCX = " & lng.ToString(CultureInfo.InvariantCulture).Trim & ";" & vbCrLf
        html += "var initCY = " & lat.ToString(CultureInfo.InvariantCulture).Trim & ";" & vbCrLf
        '初期表示倍率
        html += "var initZoomLv = 4;" & vbCrLf
        ' The map works in the spherical Mercator projection, measured in metres; 4326 is plain
        ' degrees. Every coordinate crossing between the page and the form is converted between
        ' these two.
        html += "var projection900913 = new OpenLayers.Projection(""EPSG:900913"");" & vbCrLf
        html += "var projection4326 = new OpenLayers.Projection(""EPSG:4326"");" & vbCrLf
        html += "function init(){" & vbCrLf
        html += "   var maxExtent = new OpenLayers.Bounds(-20037508, -20037508, 20037508, 20037508);" & vbCrLf
        html += "   var restrictedExtent = maxExtent.clone();" & vbCrLf
        html += "   var maxResolution = 156543.0339;" & vbCrLf
        html += "   var options = {" & vbCrLf
        html += "       controls: [" & vbCrLf
        html += "           new OpenLayers.Control.Navigation({mouseWheelOptions: {interval: 100}})," & vbCrLf
        html += "           new OpenLayers.Control.PanZoomBar()," & vbCrLf
        html += "           new OpenLayers.Control.KeyboardDefaults()," & vbCrLf
        html += "           new OpenLayers.Control.Attribution()," & vbCrLf
        html += "           new OpenLayers.Control.OverviewMap()" & vbCrLf
        html += "           //new OpenLayers.Control.LayerSwitcher()" & vbCrLf
        html += "       ]," & vbCrLf
        html += "       projection: projection900913," & vbCrLf
        html += "       displayProjection: projection4326," & vbCrLf
        html += "       units: ""m""," & vbCrLf
        html += "       maxResolution: maxResolution," & vbCrLf
        html += "       maxExtent: maxExtent," & vbCrLf
        html += "       restrictedExtent: restrictedExtent" & vbCrLf
        html += "   };" & vbCrLf
        html += "   map = new OpenLayers.Map('map', options);" & vbCrLf
        html += "   map.addControl(new OpenLayers.Control.ScaleLine({maxWidth:200,bottomOutUnits: """" , bottomInUnits: """" ,geodesic:true}));" & vbCrLf
        html += "   webtisMap = new webtis.Layer.BaseMap(""webtismap"");" & vbCrLf
        html += "   map.addLayer(webtisMap);" & vbCrLf
        ' The centre is built in degrees and transformed into map metres before setCenter, since
        ' the map's projection is 900913.
        html += "   map.setCenter(new OpenLayers.LonLat(initCX,initCY).transform(projection4326,projection900913), initZoomLv);" & vbCrLf

        html += "   // Mapにクリックイベントを登録" & vbCrLf
        ' onMouseClick and onMouseMove are declared further down in the same script; function
        ' declarations are hoisted, so they already exist when init registers them.
        html += "   map.events.register('click', map, onMouseClick);" & vbCrLf
        html += "   map.events.register('mousemove', map, onMouseMove);" & vbCrLf
        ' The markers layer is created once per page load, and moveToPoint adds to it; it is never
        ' cleared, so markers pile up until the page is replaced.
        html += "   markers = new OpenLayers.Layer.Markers( ""Markers"" );" & vbCrLf
        html += "   map.addLayer(markers);" & vbCrLf

        html += "}" & vbCrLf
        html += "// mouseclickイベント" & vbCrLf
        html += "function onMouseClick(evt) {" & vbCrLf
        html += "   // クリック地点の座標を取得" & vbCrLf
        ' getLonLatFromViewPortPx turns the pixel position of the click into map metres, and
        ' transform then converts that same object in place back to degrees.
        html += "   var lonlat = map.getLonLatFromViewPortPx(evt.xy);" & vbCrLf
        html += "   // 地図座標に変換" & vbCrLf
        html += "   lonlat.transform(projection900913, projection4326);" & vbCrLf
        html += "   document.sample.boxLon.value = lonlat.lon;" & vbCrLf
        html += "   document.sample.boxLat.value = lonlat.lat;" & vbCrLf
        ' The arguments go in the order latitude, longitude, matching the parameter order of
        ' MouseClick on the form.
        html += "   window.external.MouseClick(lonlat.lat, lonlat.lon);" & vbCrLf
        html += "}" & vbCrLf
        html += "// mousemoveイベント" & vbCrLf
        html += "function onMouseMove(evt) {" & vbCrLf
        html += "   var lonlat = map.getLonLatFromViewPortPx(evt.xy);" & vbCrLf
        html += "   // 地図座標に変換" & vbCrLf
        html += "   lonlat.transform(projection900913, projection4326);" & vbCrLf
        html += "   //window.external.MouseMove(lonlat.lat, lonlat.lon);" & vbCrLf
        html += "}" & vbCrLf

        html += "// mousemoveイベント" & vbCrLf
        ' Called from ToolStripButton1_Click through script evaluation. The arguments arrive
        ' latitude first, but LonLat needs longitude first, so they are swapped.
        html += "function moveToPoint(Lat, Lng, strTitle) {" & vbCrLf
        html += "   var lonlat = new OpenLayers.LonLat(Lng,Lat).transform(projection4326,projection900913);" & vbCrLf
        ' setCenter without a zoom level keeps the zoom the user currently has.
        html += "   map.setCenter(lonlat);" & vbCrLf
        html += "   // markerの描画" & vbCrLf
        html += "   var marker = new OpenLayers.Marker(lonlat);" & vbCrLf
        html += "   markers.addMarker(marker);" & vbCrLf
        html += "}" & vbCrLf

        html += "</script>" & vbCrLf
        html += "</head>" & vbCrLf
        ' init runs on load, after the script tags in head have loaded, so OpenLayers and webtis
        ' are defined when it builds the map.
        html += "<body onload=""init();"">" & vbCrLf
        ' The map takes 80% of the height so the coordinate form named sample fits below it. The
        ' click handler writes into that form.
        html += "<div id=""map"" name=""map"" style=""width: 100%; height:80%;""></div>" & vbCrLf
        html += "<form name=""sample"">" & vbCrLf
        html += "<div>チェックのためのhtml出力</div>" & vbCrLf
        html += "<div>" & vbCrLf
        html += "緯度：<input type=""text"" name=""boxLat"" />" & vbCrLf
        html += "経度：<input type=""text"" name=""boxLon"" />" & vbCrLf
        html += "</div>" & vbCrLf
        html += "</form>" & vbCrLf
        html += "</body>" & vbCrLf
        html += "</html>" & vbCrLf
        Return html
    End Function

    'クリック地点の緯度経度をステータスバーに表示（window.external.MouseClick）
    Public Shadows Sub MouseClick(lat As Double, lng As Double)
        ' ToString without a culture uses the current culture, so the status bar may show a comma
        ' as the decimal separator even though the text boxes are parsed with the invariant
        ' culture.
        ToolStripStatusLabel2.Text = lat.ToString
        ToolStripStatusLabel4.Text = lng.ToString
    End Sub

    'ポイント移動（ページの moveToPoint を呼ぶ）
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim strLat As String = ToolStripTextBox1.Text
        Dim strLng As String = ToolStripTextBox2.Text
        Dim strTitle As String = ToolStripTextBox3.Text
        Dim lat, lng As Double
        If Not Double.TryParse(strLat, NumberStyles.Float, CultureInfo.InvariantCulture, lat) OrElse Not Double.TryParse(strLng, NumberStyles.Float, CultureInfo.InvariantCulture, lng) Then Return
        ' This runs in the page currently shown instead of reloading it, so earlier markers stay.
        ' Both numbers are written with the invariant culture, and the title is wrapped as a
        ' quoted JavaScript string, so any quotes or line breaks in it can't break the call's
        ' syntax.
        WebKitBrowser1.StringByEvaluatingJavaScriptFromString("moveToPoint(" & lat.ToString(CultureInfo.InvariantCulture) & "," & lng.ToString(CultureInfo.InvariantCulture) & "," & ToJsStringLiteral(strTitle) & ");")
    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Using ofd As OpenFileDialog = New OpenFileDialog()
            ' Only .json files are listed, and CheckFileExists rejects a name typed for a file
            ' that doesn't exist.
            ofd.Filter = "GeoJSON Formats|*.json"

            ofd.CheckFileExists = True
            'ダイアログを表示する
            If ofd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' Cleared before reading, so a new file replaces the previous one instead of being
                ' appended to it.
                stResult = ""
                ' GeoJSON is read as UTF-8. StreamReader still switches to UTF-16 when the file
                ' begins with a byte order mark.
                Dim sr As StreamReader = New StreamReader(ofd.FileName, System.Text.Encoding.UTF8)
                ' Peek returns -1 at the end of the stream. Each line is rejoined with
                ' Environment.NewLine, so the stored text uses that line ending whatever the file
                ' used.
                While (sr.Peek() >= 0)
                    Dim line As String = sr.ReadLine()
                    stResult += line & Environment.NewLine
                End While
                sr.Close()

                Dim strLat As String = ToolStripTextBox1.Text
                Dim strLng As String = ToolStripTextBox2.Text
                Dim lat, lng As Double
                ' The file text stays in stResult even when the coordinates don't parse; only the
                ' page update is skipped.
                If Not Double.TryParse(strLat, NumberStyles.Float, CultureInfo.InvariantCulture, lat) OrElse Not Double.TryParse(strLng, NumberStyles.Float, CultureInfo.InvariantCulture, lng) Then Return
                WebKitBrowser1.DocumentText = OpenLayersGeoJson(lat, lng)
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Builds the same OpenLayers page as kokudoOpenLayers2, with a layer switcher added and the
    ''' contents of stResult drawn as a vector layer. It also has a second pair of form fields that
    ''' follow the mouse.
    ''' </summary>
    Private Function OpenLayersGeoJson(ByRef lat As Double, ByRef lng As Double) As String
        Dim html As String = ""
        html += "<html>" & vbCrLf
        html += "<head>" & vbCrLf
        html += "<script type=""text/javascript"" src=""http://scripts.example/OpenLayers-2.11/OpenLayers.js"" charset=""UTF-8""></script>" & vbCrLf
        html += "<script type=""text/javascript"" src=""http://scripts.example/v4source/webtis_v4.js"" charset=""UTF-8""></script>" & vbCrLf
        html += "<link rel=""stylesheet"" href=""http://scripts.example/OpenLayers-2.11/theme/default/style.css"" type=""text/css"" />" & vbCrLf
        html += "<script type=""text/javascript"">" & vbCrLf
        html += "var map = null;" & vbCrLf
        html += "var markers = null;" & vbCrLf
        '初期表示位置
        html += "var initCX = " & lng.ToString(CultureInfo.InvariantCulture).Trim & ";" & vbCrLf
        html += "var initCY = " & lat.ToString(CultureInfo.InvariantCulture).Trim & ";" & vbCrLf
        '初期表示倍率
        html += "var initZoomLv = 4;" & vbCrLf
        html += "var projection900913 = new OpenLayers.Projection(""EPSG:900913"");" & vbCrLf
        html += "var projection4326 = new OpenLayers.Projection(""EPSG:4326"");" & vbCrLf
        html += "function init(){" & vbCrLf
        html += "   var maxExtent = new OpenLayers.Bounds(-20037508, -20037508, 20037508, 20037508);" & vbCrLf
        html += "   var restrictedExtent = maxExtent.clone();" & vbCrLf
        html += "   var maxResolution = 156543.0339;" & vbCrLf
        html += "   var options = {" & vbCrLf
        html += "       controls: [" & vbCrLf
        html += "           new OpenLayers.Control.Navigation({mouseWheelOptions: {interval: 100}})," & vbCrLf
        html += "           new OpenLayers.Control.PanZoomBar()," & vbCrLf
        html += "           new OpenLayers.Control.KeyboardDefaults()," & vbCrLf
        html += "           new OpenLayers.Control.Attribution()," & vbCrLf
        html += "           new OpenLayers.Control.OverviewMap()," & vbCrLf
        html += "           new OpenLayers.Control.LayerSwitcher()" & vbCrLf
        html += "       ]," & vbCrLf
        html += "       projection: projection900913," & vbCrLf
        html += "       displayProjection: projection4326," & vbCrLf
        html += "       units: ""m""," & vbCrLf
        html += "       maxResolution: maxResolution," & vbCrLf
        html += "       maxExtent: maxExtent," & vbCrLf
        html += "       restrictedExtent: restrictedExtent" & vbCrLf
        html += "   };" & vbCrLf
        html += "   map = new OpenLayers.Map('map', options);" & vbCrLf
        html += "   map.addControl(new OpenLayers.Control.ScaleLine({maxWidth:200,bottomOutUnits: """" , bottomInUnits: """" ,geodesic:true}));" & vbCrLf
        html += "   webtisMap = new webtis.Layer.BaseMap(""webtismap"");" & vbCrLf
        html += "   map.addLayer(webtisMap);" & vbCrLf
        html += "   map.setCenter(new OpenLayers.LonLat(initCX,initCY).transform(projection4326,projection900913), initZoomLv);" & vbCrLf

        html += "   // Mapにクリックイベントを登録" & vbCrLf
        html += "   map.events.register('click', map, onMouseClick);" & vbCrLf
        html += "   map.events.register('mousemove', map, onMouseMove);" & vbCrLf
        html += "   markers = new OpenLayers.Layer.Markers( ""Markers"" );" & vbCrLf
        html += "   map.addLayer(markers);" & vbCrLf

        '追加部分
        html += "   // Styleの設定" & vbCrLf
        ' applyDefaults copies every key missing from the first object out of the default vector
        ' style, so the green fill, full fill opacity and black stroke override only those three
        ' settings.
        html += "   var styleMap = new OpenLayers.StyleMap(OpenLayers.Util.applyDefaults(" & vbCrLf
        html += "       {fillColor: ""green"", fillOpacity: 1, strokeColor: ""black""}," & vbCrLf
        html += "       OpenLayers.Feature.Vector.style[""default""]" & vbCrLf
        html += "   ));" & vbCrLf
        'GeoJSON
        html += "   var featurecollection = " & ToJsStringLiteral(stResult) & ";" & vbCrLf
        ' The file's coordinates are in degrees and are read into the map's Mercator metres.
        html += "   var geojson_format = new OpenLayers.Format.GeoJSON({internalProjection: projection900913, externalProjection: projection4326});" & vbCrLf
        html += "   var vector_layer = new OpenLayers.Layer.Vector(""GeoJSON"",{styleMap: styleMap});" & vbCrLf
        ' The layer's 0.5 opacity is applied on top of the style's fillOpacity of 1, so features
        ' appear half transparent.
        html += "   vector_layer.setOpacity(0.5);" & vbCrLf
        ' This layer is added after the markers layer, so it is stacked above it.
        html += "   map.addLayer(vector_layer);" & vbCrLf
        ' The features are added after the layer is on the map. The format's projections convert
        ' each coordinate from degrees into map metres as it reads them.
        html += "   vector_layer.addFeatures(geojson_format.read(featurecollection));" & vbCrLf
        html += "}" & vbCrLf
        html += "// mouseclickイベント" & vbCrLf
        html += "function onMouseClick(evt) {" & vbCrLf
        html += "   // クリック地点の座標を取得" & vbCrLf
        html += "   var lonlat = map.getLonLatFromViewPortPx(evt.xy);" & vbCrLf
        html += "   // 地図座標に変換" & vbCrLf
        html += "   lonlat.transform(projection900913, projection4326);" & vbCrLf
        html += "   document.sample.boxLon.value = lonlat.lon;" & vbCrLf
        html += "   document.sample.boxLat.value = lonlat.lat;" & vbCrLf
        html += "   //window.external.MouseClick(lonlat.lat, lonlat.lon);" & vbCrLf
        html += "}" & vbCrLf
        html += "// mousemoveイベント" & vbCrLf
        html += "function onMouseMove(evt) {" & vbCrLf
        html += "   var lonlat = map.getLonLatFromViewPortPx(evt.xy);" & vbCrLf
        html += "   // 地図座標に変換" & vbCrLf
        html += "   lonlat.transform(projection900913, projection4326);" & vbCrLf
        ' These write into the moveboxLat and moveboxLon fields, which exist only on this page, so
        ' the values track the pointer continuously.
        html += "   document.sample.moveboxLon.value = lonlat.lon;" & vbCrLf
        html += "   document.sample.moveboxLat.value = lonlat.lat;" & vbCrLf
        html += "   //window.external.MouseMove(lonlat.lat, lonlat.lon);" & vbCrLf
        html += "}" & vbCrLf

        html += "// mousemoveイベント" & vbCrLf
        html += "function moveToPoint(Lat, Lng, strTitle) {" & vbCrLf
        html += "   var lonlat = new OpenLayers.LonLat(Lng,Lat).transform(projection4326,projection900913);" & vbCrLf
        html += "   map.setCenter(lonlat);" & vbCrLf
        html += "   // markerの描画" & vbCrLf
        html += "   var marker = new OpenLayers.Marker(lonlat);" & vbCrLf
        html += "   markers.addMarker(marker);" & vbCrLf
        html += "}" & vbCrLf

        html += "</script>" & vbCrLf
        html += "</head>" & vbCrLf
        html += "<body onload=""init()"">" & vbCrLf
        html += "<div id=""map"" name=""map"" style=""width: 100%; height:80%;""></div>" & vbCrLf
        html += "<form name=""sample"">" & vbCrLf
        html += "<div>チェックのためのhtml出力</div>" & vbCrLf
        html += "<div>" & vbCrLf
        html += "緯度：<input type=""text"" name=""boxLat"" />" & vbCrLf
        html += "経度：<input type=""text"" name=""boxLon"" />" & vbCrLf
        html += "</div>" & vbCrLf
        html += "<div>" & vbCrLf
        html += "緯度：<input type=""text"" name=""moveboxLat"" />" & vbCrLf
        html += "経度：<input type=""text"" name=""moveboxLon"" />" & vbCrLf
        html += "</div>" & vbCrLf
        html += "</form>" & vbCrLf
        html += "</body>" & vbCrLf
        html += "</html>" & vbCrLf
        Return html
    End Function

    Private Shared Function ToJsStringLiteral(ByVal value As String) As String
        ' The capacity covers the two quotes; every escape adds five more characters, and the
        ' builder grows to fit.
        Dim sb As New System.Text.StringBuilder(value.Length + 2)
        sb.Append(""""c)
        ' Each Char is one UTF-16 unit, so the two halves of a surrogate pair are copied
        ' unchanged, one after the other.
        For Each c As Char In value
            Dim code As Integer = AscW(c)
            ' U+2028 and U+2029 count as line terminators inside string literals in older
            ' JavaScript, so they are escaped together with the ASCII control range below 0x20.
            If code < &H20 OrElse c = "\"c OrElse c = """"c OrElse c = "'"c OrElse c = "<"c OrElse c = ">"c OrElse c = "&"c OrElse code = &H2028 OrElse code = &H2029 Then
                sb.Append("\u").Append(code.ToString("x4"))
            Else
                sb.Append(c)
            End If
        Next
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    Private Function OpenLayersGoogleMap() As String
        Dim html As String = ""
        html += "<html>" & vbCrLf
        html += "<head>" & vbCrLf
        html += "<script type=""text/javascript"" src=""http://maps.google.com/maps/api/js?sensor=false""></script>" & vbCrLf
        html += "<script type=""text/javascript"">" & vbCrLf
        html += "   var map;" & vbCrLf
        html += "   function initialize() {" & vbCrLf
        html += "       var latlng = new google.maps.LatLng(36.173357,138.251953);" & vbCrLf
        html += "       var myOptions = {" & vbCrLf
        html += "           zoom: 14," & vbCrLf
        html += "           center: latlng," & vbCrLf
        html += "           mapTypeId: google.maps.MapTypeId.ROADMAP," & vbCrLf
        html += "           overviewMapControl:true," & vbCrLf
        html += "           overviewMapControlOptions:{" & vbCrLf
        html += "               opened: true" & vbCrLf
        html += "           }" & vbCrLf
        html += "       };" & vbCrLf
        html += "       map = new google.maps.Map(document.getElementById(""map_canvas""), myOptions);" & vbCrLf
        html += "       google.maps.event.addListener(map, 'click', function(event) {" & vbCrLf
        html += "           mouseClick(event.latLng);" & vbCrLf
        html += "       });" & vbCrLf
        html += "   }" & vbCrLf
        html += "   function mouseClick(location) {" & vbCrLf
        html += "       window.external.OnLatLng(location.lat(), location.lng());" & vbCrLf
        html += "   }" & vbCrLf
        html += "   function moveTo(Lat, Lng) {" & vbCrLf
        html += "       var LatLng = new google.maps.LatLng(Lat, Lng);" & vbCrLf
        html += "       map.setCenter(LatLng);" & vbCrLf
        html += "       var marker = new google.maps.Marker({" & vbCrLf
        html += "           position: LatLng," & vbCrLf
        html += "           map: map" & vbCrLf
        html += "       });" & vbCrLf
        html += "   }" & vbCrLf
        html += "   function setRoadmap() {" & vbCrLf
        html += "       map.setMapTypeId(google.maps.MapTypeId.ROADMAP);" & vbCrLf
        html += "   }" & vbCrLf
        html += "   function setSatellite() {" & vbCrLf
        html += "       map.setMapTypeId(google.maps.MapTypeId.SATELLITE);" & vbCrLf
        html += "   }" & vbCrLf
        html += "   function setTerrain() {" & vbCrLf
        html += "       map.setMapTypeId(google.maps.MapTypeId.TERRAIN);" & vbCrLf
        html += "   }" & vbCrLf
        html += "</script>" & vbCrLf
        html += "</head>" & vbCrLf
        html += "<body onload=""initialize()"">" & vbCrLf
        html += "<div id=""map_canvas"" style=""width:100%; height:90%""></div>" & vbCrLf
        html += "<p>" & vbCrLf
        html += "<input type=""button"" id=""roadmap"" value=""地図"" onclick=""setRoadmap()"" />" & vbCrLf
        html += "<input type=""button"" id=""satellite"" value=""航空写真"" onclick=""setSatellite()"" />" & vbCrLf
        html += "<input type=""button"" id=""terrain"" value=""地形"" onclick=""setTerrain()"" />" & vbCrLf
        html += "</p>" & vbCrLf
        html += "</body>" & vbCrLf
        html += "</html>"

        Return html
    End Function

    'ボタン４
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim strLat As String = ToolStripTextBox1.Text
        Dim strLng As String = ToolStripTextBox2.Text
        Dim lat, lng As Double
        If Not Double.TryParse(strLat, NumberStyles.Float, CultureInfo.InvariantCulture, lat) OrElse Not Double.TryParse(strLng, NumberStyles.Float, CultureInfo.InvariantCulture, lng) Then Return
        WebKitBrowser1.DocumentText = KokudoGooglemap(lat, lng)
    End Sub

    ''' <summary>
    ''' Returns a Google Maps page whose default map type, CJ4MapType, fetches 256-pixel tiles from
    ''' an external tile server. Unlike the OpenLayers pages, this one doesn't call back into the
    ''' form.
    ''' </summary>
    Private Function KokudoGooglemap(ByRef lat As Double, ByRef lng As Double) As String
        Dim html As String = ""
        html += "<html>" & vbCrLf
        html += "<head>" & vbCrLf
        html += "<script src=""http://maps.google.co.jp/maps/api/js?v=3.9&sensor=false&language=ja""></script>" & vbCrLf
        html += "<script>" & vbCrLf
        ' An empty constructor; all settings and getTile live on the prototype, so the one
        ' instance registered in init shares them.
        html += "function CJ4MapType() {" & vbCrLf
        html += "   }" & vbCrLf
        html += "   CJ4MapType.prototype.tileSize = new google.maps.Size(256,256);" & vbCrLf
        html += "   CJ4MapType.prototype.minZoom = 5;" & vbCrLf
        html += "   CJ4MapType.prototype.maxZoom = 17;" & vbCrLf
        html += "   CJ4MapType.prototype.name = ""電子国土"";" & vbCrLf
        html += "   CJ4MapType.prototype.alt = ""電子国土"";" & vbCrLf
        ' Google Maps calls this for each visible tile with its x, y and zoom, and shows the img
        ' element it returns.
        html += "   CJ4MapType.prototype.getTile = function(tile, zoom, ownerDocument) {" & vbCrLf
        html += "       var tx = tile.x + """";" & vbCrLf
        html += "       var ty = tile.y + """";" & vbCrLf
        ' Each tile index is padded with leading zeros to seven digits, so x 12345 becomes
        ' "0012345". An index longer than seven digits gives a negative count and is left as is.
        html += "       var txp = 7 - tx.length;" & vbCrLf
        html += "       var typ = 7 - ty.length;" & vbCrLf
        html += "       if( txp > 0 ) {" & vbCrLf
        html += "           tx = ""0000000"".substr(0,txp) + tx;" & vbCrLf
        html += "       }" & vbCrLf
        html += "       if( typ > 0 ) {" & vbCrLf
        html += "           ty = ""0000000"".substr(0,typ) + ty;" & vbCrLf
        html += "       }" & vbCrLf
        ' The array is indexed by zoom level: 0 to 4 are null, 5 to 8, 9 to 11, 12 to 14 and 15 to
        ' 17 each name a dataset, and index 18 names one more. The map type's limits of 5 to 17
        ' keep requests to named entries.
        html += "       var arr_dataset = [" & vbCrLf
        html += "           null, null, null, null, null,"
        html += "           ""JAIS"", ""JAIS"", ""JAIS"", ""JAIS"", "
        html += "           ""BAFD1000K"", ""BAFD1000K"", ""BAFD1000K"", "
        html += "           ""BAFD200K"", ""BAFD200K"", ""BAFD200K"", "
        html += "           ""DJBMM"", ""DJBMM"", ""DJBMM"" , ""FGD""" & vbCrLf
        html += "       ];" & vbCrLf
        html += "       var img = ownerDocument.createElement(""img"");" & vbCrLf
        html += "       img.style.width = this.tileSize.width + ""px"";" & vbCrLf
        html += "       img.style.height = this.tileSize.height + ""px"";" & vbCrLf
        ' For a null entry the img gets no src, so that tile shows blank.
        html += "       if( arr_dataset[zoom] ) {" & vbCrLf
        html += "           var src = ""http://cyberjapandata.gsi.go.jp/sqras/all/"" +" & vbCrLf
        html += "           arr_dataset[zoom] + ""/latest/"" + zoom + ""/"";" & vbCrLf
        ' Each of the first six digit positions becomes a folder made of the x digit followed by
        ' the y digit. For tx "0012345" and ty "0006789" the folders are 00/00/10/26/37/48/, and
        ' the file is 00123450006789.png.
        html += "           for( var n = 0; n < 6; n++ ) {" & vbCrLf
        html += "               src = src + tx.charAt(n) + ty.charAt(n) + ""/"";" & vbCrLf
        html += "           }" & vbCrLf
        html += "           src = src + tx + ty + "".png"";" & vbCrLf
        html += "           img.src = src;" & vbCrLf
        html += "       }" & vbCrLf
        html += "       return img;" & vbCrLf
        html += "   };" & vbCrLf
        html += "   var map;" & vbCrLf
        html += "   var cjNode;" & vbCrLf
        html += "   function init() {" & vbCrLf
        html += "       var options = {" & vbCrLf
        html += "           zoom: 10," & vbCrLf
        ' google.maps.LatLng takes latitude first, the reverse of OpenLayers.LonLat, so lat and
        ' lng go in their own order here.
        html += "           center: new google.maps.LatLng(" & lat.ToString(CultureInfo.InvariantCulture).Trim & "," & lng.ToString(CultureInfo.InvariantCulture).Trim & ")," & vbCrLf
        html += "           overviewMapControl:true," & vbCrLf
        html += "           scaleControl: true," & vbCrLf
        html += "           mapTypeControlOptions: {" & vbCrLf
        html += "               mapTypeIds: [""cj4japan"", google.maps.MapTypeId.ROADMAP, google.maps.MapTypeId.TERRAIN, google.maps.MapTypeId.SATELLITE, google.maps.MapTypeId.HYBRID]," & vbCrLf
        html += "               opened: true" & vbCrLf
        html += "           }" & vbCrLf
        html += "       };" & vbCrLf
        html += "       map = new google.maps.Map(document.getElementById(""map""), options);" & vbCrLf
        ' The custom type must be registered under "cj4japan" before setMapTypeId selects it; the
        ' same key is listed first among the map type control's choices.
        html += "       map.mapTypes.set(""cj4japan"", new CJ4MapType());" & vbCrLf
        html += "       map.setMapTypeId(""cj4japan"");" & vbCrLf
        html += "   }" & vbCrLf
        ' This page starts init from the window load listener instead of a body onload attribute.
        html += "   google.maps.event.addDomListener(window, 'load', init);" & vbCrLf
        html += "</script>" & vbCrLf
        html += "<style>" & vbCrLf
        ' The map div takes the whole height, because this page has no coordinate form below it.
        html += "#map {" & vbCrLf
        html += "margin: 0;" & vbCrLf
        html += "padding: 0;" & vbCrLf
        html += "width: 100%;" & vbCrLf
        html += "height: 100%;" & vbCrLf
        html += "}" & vbCrLf
        html += "</style>" & vbCrLf
        html += "</head>" & vbCrLf
        html += "<body>" & vbCrLf
        html += "<div id=""map""></div>" & vbCrLf
        html += "</body>" & vbCrLf
        html += "</html>" & vbCrLf
        Return html
    End Function

    Private Sub WebKitBrowser1_MouseDown(sender As Object, e As MouseEventArgs) Handles WebKitBrowser1.MouseDown

    End Sub

End Class
