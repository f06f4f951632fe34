<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class quizmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Marker1 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker90", 90.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker2 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker60", 60.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker3 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker30", 30.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker4 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker0", 0.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker5 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker330", 330.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker6 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker300", 300.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker7 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker270", 270.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, True, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker8 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker240", 240.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Circle, False, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker9 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker210", 210.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker10 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker180", 180.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Rectangle, False, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker11 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker150", 150.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Circle, False, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker12 As AnalogClock.Marker = New AnalogClock.Marker("BigMarker120", 120.0!, System.Drawing.Color.Maroon, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 8.0!, 0.07!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker13 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker90", 90.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker14 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker84", 84.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker15 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker78", 78.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker16 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker72", 72.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker17 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker66", 66.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker18 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker60", 60.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker19 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker54", 54.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker20 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker48", 48.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker21 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker42", 42.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker22 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker36", 36.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker23 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker30", 30.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker24 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker24", 24.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker25 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker18", 18.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker26 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker12", 12.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker27 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker6", 6.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker28 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker0", 0.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker29 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker354", 354.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker30 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker348", 348.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker31 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker342", 342.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker32 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker336", 336.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker33 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker330", 330.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker34 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker324", 324.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker35 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker318", 318.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker36 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker312", 312.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker37 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker306", 306.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker38 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker300", 300.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker39 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker294", 294.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker40 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker288", 288.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker41 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker282", 282.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker42 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker276", 276.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker43 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker270", 270.0!, System.Drawing.Color.OrangeRed, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 13.0!, 1.0!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker44 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker264", 264.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker45 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker258", 258.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker46 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker252", 252.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker47 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker246", 246.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker48 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker240", 240.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker49 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker234", 234.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker50 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker228", 228.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker51 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker222", 222.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker52 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker216", 216.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker53 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker210", 210.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker54 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker204", 204.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker55 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker198", 198.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker56 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker192", 192.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker57 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker186", 186.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker58 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker180", 180.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker59 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker174", 174.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker60 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker168", 168.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker61 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker162", 162.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker62 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker156", 156.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker63 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker150", 150.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker64 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker144", 144.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker65 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker138", 138.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker66 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker132", 132.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker67 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker126", 126.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker68 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker120", 120.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker69 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker114", 114.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker70 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker108", 108.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker71 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker102", 102.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Marker72 As AnalogClock.Marker = New AnalogClock.Marker("SmallMarker96", 96.0!, System.Drawing.Color.Blue, AnalogClock.MarkerStyle.Triangle, False, 95.0!, 1.0!, 0.03!, 1.0!, New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!), AnalogClock.SmoothMode.AntiAlias, "")
        Dim Symbol1 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol90", 90.0!, "0", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 0, True, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol2 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol60", 60.0!, "1", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 1, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol3 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol30", 30.0!, "2", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 2, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol4 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol0", 0.0!, "15", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 3, True, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol5 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol330", 330.0!, "4", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 4, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol6 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol300", 300.0!, "5", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 5, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol7 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol270", 270.0!, "30", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 6, True, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol8 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol240", 240.0!, "7", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 7, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol9 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol210", 210.0!, "8", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 8, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol10 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol180", 180.0!, "9", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 9, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol11 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol150", 150.0!, "10", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 10, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Dim Symbol12 As AnalogClock.Symbol = New AnalogClock.Symbol("Symbol120", 120.0!, "11", New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.Color.Black, New System.Drawing.Point(1, 1), 11, False, True, AnalogClock.SymbolStyle.Numeric, 95.0!, 0.82!, System.Drawing.Text.TextRenderingHint.SystemDefault, "")
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupAnswer = New System.Windows.Forms.GroupBox()
        Me.SmoothProgressBar1 = New SPB.SmoothProgressBar()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupConundrum = New System.Windows.Forms.GroupBox()
        Me.Clock1 = New AnalogClock.Clock()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.conundrumtext = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.player1buzzer = New System.Windows.Forms.Button()
        Me.player2buzzer = New System.Windows.Forms.Button()
        Me.player4buzzer = New System.Windows.Forms.Button()
        Me.player3buzzer = New System.Windows.Forms.Button()
        Me.skip = New System.Windows.Forms.Button()
        Me.playagain = New System.Windows.Forms.Button()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupAnswer.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupConundrum.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(642, 404)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Quit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(9, 404)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(166, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Start"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupAnswer
        '
        Me.GroupAnswer.BackColor = System.Drawing.Color.Transparent
        Me.GroupAnswer.Controls.Add(Me.SmoothProgressBar1)
        Me.GroupAnswer.Controls.Add(Me.RadioButton3)
        Me.GroupAnswer.Controls.Add(Me.PictureBox1)
        Me.GroupAnswer.Controls.Add(Me.RadioButton2)
        Me.GroupAnswer.Controls.Add(Me.RadioButton1)
        Me.GroupAnswer.ForeColor = System.Drawing.Color.Blue
        Me.GroupAnswer.Location = New System.Drawing.Point(9, 184)
        Me.GroupAnswer.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupAnswer.Name = "GroupAnswer"
        Me.GroupAnswer.Size = New System.Drawing.Size(706, 210)
        Me.GroupAnswer.TabIndex = 16
        Me.GroupAnswer.TabStop = False
        Me.GroupAnswer.Text = "Answers"
        '
        'SmoothProgressBar1
        '
        Me.SmoothProgressBar1.BackColor1 = System.Drawing.Color.Gray
        Me.SmoothProgressBar1.BackColor2 = System.Drawing.Color.Orange
        Me.SmoothProgressBar1.BackGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SmoothProgressBar1.BarColor1 = System.Drawing.Color.Yellow
        Me.SmoothProgressBar1.BarColor2 = System.Drawing.Color.Red
        Me.SmoothProgressBar1.BarColorStyle = SPB.SmoothProgressBar.[ColorStyle].ExtremBarColor
        Me.SmoothProgressBar1.BarGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SmoothProgressBar1.Location = New System.Drawing.Point(10, 27)
        Me.SmoothProgressBar1.Name = "SmoothProgressBar1"
        Me.SmoothProgressBar1.Orientation = SPB.SmoothProgressBar.Orient.Vertical
        Me.SmoothProgressBar1.Size = New System.Drawing.Size(12, 165)
        Me.SmoothProgressBar1.TabIndex = 43
        Me.SmoothProgressBar1.Value = 100
        Me.SmoothProgressBar1.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.DarkBlue
        Me.RadioButton3.Location = New System.Drawing.Point(34, 142)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(422, 43)
        Me.RadioButton3.TabIndex = 4
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "RadioButton3"
        Me.RadioButton3.UseMnemonic = False
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(462, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(238, 182)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Click to Zoom")
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.DarkBlue
        Me.RadioButton2.Location = New System.Drawing.Point(34, 88)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(422, 43)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseMnemonic = False
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.DarkBlue
        Me.RadioButton1.Location = New System.Drawing.Point(34, 34)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(422, 43)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseMnemonic = False
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(15, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(694, 73)
        Me.Label3.TabIndex = 37
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(15, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(694, 35)
        Me.Label2.TabIndex = 18
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseMnemonic = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 9000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(534, 404)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 23)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Another Round"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(15, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(694, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupConundrum
        '
        Me.GroupConundrum.BackColor = System.Drawing.Color.Transparent
        Me.GroupConundrum.Controls.Add(Me.Clock1)
        Me.GroupConundrum.Controls.Add(Me.TextBox1)
        Me.GroupConundrum.Controls.Add(Me.conundrumtext)
        Me.GroupConundrum.ForeColor = System.Drawing.Color.Blue
        Me.GroupConundrum.Location = New System.Drawing.Point(9, 188)
        Me.GroupConundrum.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupConundrum.Name = "GroupConundrum"
        Me.GroupConundrum.Size = New System.Drawing.Size(706, 210)
        Me.GroupConundrum.TabIndex = 41
        Me.GroupConundrum.TabStop = False
        Me.GroupConundrum.Text = "Conundrum"
        Me.GroupConundrum.Visible = False
        '
        'Clock1
        '
        Me.Clock1.BackColor = System.Drawing.Color.Transparent
        Me.Clock1.BackgroundImage = My.Resources.Resources.skin
        Me.Clock1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Clock1.BigMarkers = New AnalogClock.Marker() {Marker1, Marker2, Marker3, Marker4, Marker5, Marker6, Marker7, Marker8, Marker9, Marker10, Marker11, Marker12}
        Me.Clock1.BorderStyle = AnalogClock.BorderStyles.Rings
        Me.Clock1.CenterPoint.PaintAttributes = New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!)
        Me.Clock1.CenterPoint.RelativeRadius = 0.03!
        Me.Clock1.CenterPoint.Tag = Nothing
        Me.Clock1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Clock1.ForeColor = System.Drawing.Color.Transparent
        Me.Clock1.HourHand.Color = System.Drawing.Color.Red
        Me.Clock1.HourHand.Motion = AnalogClock.HandMotion.Smooth
        Me.Clock1.HourHand.PaintAttributes = New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!)
        Me.Clock1.HourHand.RelativeRadius = 0.65!
        Me.Clock1.HourHand.Tag = Nothing
        Me.Clock1.HourHand.Visible = False
        Me.Clock1.HourHand.Width = 12.0!
        Me.Clock1.Location = New System.Drawing.Point(-82, 12)
        Me.Clock1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.Clock1.MinuteHand.Color = System.Drawing.Color.Teal
        Me.Clock1.MinuteHand.Motion = AnalogClock.HandMotion.Smooth
        Me.Clock1.MinuteHand.PaintAttributes = New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!)
        Me.Clock1.MinuteHand.RelativeRadius = 0.8!
        Me.Clock1.MinuteHand.Tag = Nothing
        Me.Clock1.MinuteHand.Visible = False
        Me.Clock1.MinuteHand.Width = 12.0!
        Me.Clock1.Name = "Clock1"
        Me.Clock1.Running = False
        Me.Clock1.SecondHand.Motion = AnalogClock.HandMotion.Smooth
        Me.Clock1.SecondHand.PaintAttributes = New AnalogClock.PaintAttributes(AnalogClock.PaintObject.Filled, 1.0!)
        Me.Clock1.SecondHand.RelativeRadius = 0.95!
        Me.Clock1.SecondHand.Style = AnalogClock.HandStyle.DaggerTip
        Me.Clock1.SecondHand.Tag = Nothing
        Me.Clock1.SecondHand.TailRelativeRadius = 0.1!
        Me.Clock1.SecondHand.Width = 4.0!
        Me.Clock1.Size = New System.Drawing.Size(190, 196)
        Me.Clock1.SmallMarkers = New AnalogClock.Marker() {Marker13, Marker14, Marker15, Marker16, Marker17, Marker18, Marker19, Marker20, Marker21, Marker22, Marker23, Marker24, Marker25, Marker26, Marker27, Marker28, Marker29, Marker30, Marker31, Marker32, Marker33, Marker34, Marker35, Marker36, Marker37, Marker38, Marker39, Marker40, Marker41, Marker42, Marker43, Marker44, Marker45, Marker46, Marker47, Marker48, Marker49, Marker50, Marker51, Marker52, Marker53, Marker54, Marker55, Marker56, Marker57, Marker58, Marker59, Marker60, Marker61, Marker62, Marker63, Marker64, Marker65, Marker66, Marker67, Marker68, Marker69, Marker70, Marker71, Marker72}
        Me.Clock1.Symbols = New AnalogClock.Symbol() {Symbol1, Symbol2, Symbol3, Symbol4, Symbol5, Symbol6, Symbol7, Symbol8, Symbol9, Symbol10, Symbol11, Symbol12}
        Me.Clock1.TabIndex = 30
        Me.Clock1.UpdateFrequency = 10
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(217, 107)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(391, 31)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'conundrumtext
        '
        Me.conundrumtext.BackColor = System.Drawing.Color.Transparent
        Me.conundrumtext.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conundrumtext.ForeColor = System.Drawing.Color.Red
        Me.conundrumtext.Location = New System.Drawing.Point(217, 53)
        Me.conundrumtext.Name = "conundrumtext"
        Me.conundrumtext.Size = New System.Drawing.Size(391, 36)
        Me.conundrumtext.TabIndex = 28
        Me.conundrumtext.Text = "Bonus"
        Me.conundrumtext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.conundrumtext.UseMnemonic = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'player1buzzer
        '
        Me.player1buzzer.AutoSize = True
        Me.player1buzzer.BackColor = System.Drawing.Color.NavajoWhite
        Me.player1buzzer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.player1buzzer.ForeColor = System.Drawing.Color.Black
        Me.player1buzzer.Location = New System.Drawing.Point(76, 5)
        Me.player1buzzer.Name = "player1buzzer"
        Me.player1buzzer.Size = New System.Drawing.Size(75, 55)
        Me.player1buzzer.TabIndex = 42
        Me.player1buzzer.UseVisualStyleBackColor = False
        Me.player1buzzer.Visible = False
        '
        'player2buzzer
        '
        Me.player2buzzer.AutoSize = True
        Me.player2buzzer.BackColor = System.Drawing.Color.NavajoWhite
        Me.player2buzzer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.player2buzzer.ForeColor = System.Drawing.Color.Black
        Me.player2buzzer.Location = New System.Drawing.Point(176, 6)
        Me.player2buzzer.Name = "player2buzzer"
        Me.player2buzzer.Size = New System.Drawing.Size(75, 55)
        Me.player2buzzer.TabIndex = 43
        Me.player2buzzer.UseVisualStyleBackColor = False
        Me.player2buzzer.Visible = False
        '
        'player4buzzer
        '
        Me.player4buzzer.AutoSize = True
        Me.player4buzzer.BackColor = System.Drawing.Color.NavajoWhite
        Me.player4buzzer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.player4buzzer.ForeColor = System.Drawing.Color.Black
        Me.player4buzzer.Location = New System.Drawing.Point(368, 7)
        Me.player4buzzer.Name = "player4buzzer"
        Me.player4buzzer.Size = New System.Drawing.Size(75, 55)
        Me.player4buzzer.TabIndex = 45
        Me.player4buzzer.UseVisualStyleBackColor = False
        Me.player4buzzer.Visible = False
        '
        'player3buzzer
        '
        Me.player3buzzer.AutoSize = True
        Me.player3buzzer.BackColor = System.Drawing.Color.NavajoWhite
        Me.player3buzzer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.player3buzzer.ForeColor = System.Drawing.Color.Black
        Me.player3buzzer.Location = New System.Drawing.Point(268, 6)
        Me.player3buzzer.Name = "player3buzzer"
        Me.player3buzzer.Size = New System.Drawing.Size(75, 55)
        Me.player3buzzer.TabIndex = 44
        Me.player3buzzer.UseVisualStyleBackColor = False
        Me.player3buzzer.Visible = False
        '
        'skip
        '
        Me.skip.ForeColor = System.Drawing.Color.Black
        Me.skip.Location = New System.Drawing.Point(9, 404)
        Me.skip.Name = "skip"
        Me.skip.Size = New System.Drawing.Size(70, 23)
        Me.skip.TabIndex = 46
        Me.skip.Text = "Skip"
        Me.skip.UseVisualStyleBackColor = True
        Me.skip.Visible = False
        '
        'playagain
        '
        Me.playagain.ForeColor = System.Drawing.Color.Black
        Me.playagain.Location = New System.Drawing.Point(332, 404)
        Me.playagain.Name = "playagain"
        Me.playagain.Size = New System.Drawing.Size(75, 23)
        Me.playagain.TabIndex = 31
        Me.playagain.Text = "Play Again"
        Me.playagain.UseVisualStyleBackColor = True
        Me.playagain.Visible = False
        '
        'Timer3
        '
        Me.Timer3.Interval = 500
        '
        'Timer4
        '
        Me.Timer4.Interval = 500
        '
        'quizmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Wheat
        Me.BackgroundImage = My.Resources.Resources.skin
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(731, 435)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupConundrum)
        Me.Controls.Add(Me.playagain)
        Me.Controls.Add(Me.skip)
        Me.Controls.Add(Me.player4buzzer)
        Me.Controls.Add(Me.player3buzzer)
        Me.Controls.Add(Me.player2buzzer)
        Me.Controls.Add(Me.player1buzzer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupAnswer)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(733, 437)
        Me.Name = "quizmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Questions"
        Me.GroupAnswer.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupConundrum.ResumeLayout(False)
        Me.GroupConundrum.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupAnswer As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupConundrum As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents conundrumtext As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Clock1 As AnalogClock.Clock
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents SmoothProgressBar1 As SPB.SmoothProgressBar
    Friend WithEvents player1buzzer As System.Windows.Forms.Button
    Friend WithEvents player2buzzer As System.Windows.Forms.Button
    Friend WithEvents player4buzzer As System.Windows.Forms.Button
    Friend WithEvents player3buzzer As System.Windows.Forms.Button
    Friend WithEvents skip As System.Windows.Forms.Button
    Friend WithEvents playagain As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
End Class
