Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Imports VisualTaskConfig
Imports Xunit

' Runs under Xvfb with MONO_REGISTRY_PATH set to a fresh folder, so the registry written here is the test's own.
Public Class ConfigTests
    Implements IDisposable

    ''' <summary>
    ''' Every test starts without this LocalMachine key, because the constructor deletes it;
    ''' ExitClosesWithoutWriting relies on that to prove that Exit never creates it.
    ''' </summary>
    Private Const KeyPath As String = "Software\wolf\Tools\VisualTasks"
    ''' <summary>
    ''' apps.conf is looked for beside the assembly that holds Config, and the constructor deletes
    ''' it before every test.
    ''' </summary>
    Private ReadOnly appsConf As String = Path.Combine(Path.GetDirectoryName(GetType(Config).Assembly.Location), "apps.conf")
    ''' <summary>
    ''' These are the forms that a test shows on purpose; ClosingMessages closes any other open
    ''' form, and Dispose disposes these.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)
    ' The values that Save writes, in the order that the tests give them.
    Private Shared ReadOnly Names As String() = {"Opacity", "CaptureInterval", "ScanShot", "Layout", "snapQuality", "Orientation", "Background", "Smoothness", "PicSpace", "IntroAnimation"}

    Public Sub New()
        ' xUnit builds a new instance for each test, so this runs before every test; False keeps
        ' DeleteSubKeyTree from throwing when the key is absent.
        Registry.LocalMachine.DeleteSubKeyTree(KeyPath, False)
        File.Delete(appsConf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In opened
            f.Dispose()
        Next
    End Sub

    Private Function Show(ByVal f As Form) As Form
        opened.Add(f)
        ' Showing runs under ClosingMessages, so a message box raised while the form loads is
        ' closed instead of leaving the test waiting.
        ClosingMessages(AddressOf f.Show)
        Return f
    End Function

    Private Function Open() As Config
        Return Show(New Config())
    End Function

    Private Shared Function Stored(ByVal name As String) As Object
        Using rk As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath)
            ' A missing key and a missing value both give Nothing, which the tests compare
            ' against.
            Return If(rk Is Nothing, Nothing, rk.GetValue(name))
        End Using
    End Function

    Private Shared Sub AssertStored(ParamArray ByVal expected As Object())
        ' Values are read in the order of Names, so each argument lines up with the value of the
        ' same position, e.g. the third argument is ScanShot.
        Assert.Equal(expected, Names.Select(AddressOf Stored))
    End Sub

    ' Runs the action and closes each form that it opens meanwhile (a message box); returns their count.
    Private Function ClosingMessages(ByVal action As Action) As Integer
        Dim closed As Integer = 0
        ' The Tick handler runs on the UI thread only while a message loop turns, such as a modal
        ' message box's loop during the action; every 300 ms it closes forms the test did not
        ' show.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' ToList copies the open forms first, so closing one does not
                               ' change the collection being walked.
                               For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not opened.Contains(o) Then
                                       o.Close()
                                       closed += 1
                                   End If
                               Next
                           End Sub
        t.Start()
        action()
        t.Dispose()
        ' Stopping the timer and then pumping pending messages lets the closings finish before the
        ' count is returned.
        Application.DoEvents()
        Return closed
    End Function

    Private Shared Function WritePng(ByVal width As Integer, ByVal height As Integer) As String
        ' A GUID file name keeps pictures from different tests apart.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Using b As New Bitmap(width, height)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub OpeningShowsStoredValuesAndNames()
        Dim png As String = WritePng(5, 4)
        ' Values follow Names; for example, Orientation 1 is expected to show as "Up/Down",
        ' IntroAnimation 1 as a checked box, and the 5x4 picture as "5x4".
        Dim values As Object() = {200, 1500, 300, 4, 1, 1, png, 50, 7, 1}
        Using rk As RegistryKey = Registry.LocalMachine.CreateSubKey(KeyPath)
            For i As Integer = 0 To Names.Length - 1
                rk.SetValue(Names(i), values(i))
            Next
        End Using
        ' UnicodeEncoding writes UTF-16 little-endian with a byte order mark, the same form that
        ' SaveWritesTheNamesToAppsConf checks.
        File.WriteAllLines(appsConf, {"Desktop", "Start"}, New UnicodeEncoding())

        Dim f As Config = Open()

        Assert.Equal(200D, f.udOpacity.Value)
        Assert.Equal("1500", f.txbInterval.Text)
        Assert.Equal("300", f.tbxScan.Text)
        Assert.Equal("4", f.cobLayout.SelectedItem)
        Assert.Equal("1", f.coQuality.SelectedItem)
        Assert.Equal("Up/Down", f.coOrientation.SelectedItem)
        Assert.Equal(png, f.tbxPic.Text)
        Assert.Equal("5x4", f.laRes.Text)
        Assert.Equal(50D, f.udSmooth.Value)
        Assert.Equal("7", f.tbxSpace.Text)
        Assert.Equal(CheckState.Checked, f.cbIntro.CheckState)
        Assert.Equal({"Desktop", "Start"}, f.lbxApps.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub WithoutStoredValuesDesignerValuesStayAndSaveStoresDefaults()
        File.WriteAllLines(appsConf, {"Desktop"}, New UnicodeEncoding())
        Dim f As Config = Open()
        Assert.Equal("2000", f.txbInterval.Text)
        Assert.Equal(80D, f.udSmooth.Value)
        Assert.Null(f.cobLayout.SelectedItem)
        ' Though apps.conf holds "Desktop", the list is expected to stay empty when no key is
        ' stored.
        Assert.Empty(f.lbxApps.Items)

        ' A count of 0 means that Save raised no message box.
        Assert.Equal(0, ClosingMessages(AddressOf f.buSave.PerformClick))

        Assert.True(f.IsDisposed)
        ' These are the designer values saved as they are, e.g. an interval of "2000" stored as
        ' 2000 and an empty picture path stored as "".
        AssertStored(130, 2000, 500, 3, 2, 0, "", 80, 0, 0)
    End Sub

    <Fact>
    Public Sub SaveWritesChosenValuesAndCloses()
        Dim f As Config = Open()
        f.udOpacity.Value = 255
        f.txbInterval.Text = "1000"
        f.tbxScan.Text = "250"
        ' Stored values are the chosen items, not indexes: layout index 0 is expected as 2 and
        ' quality index 3 as 4.
        f.cobLayout.SelectedIndex = 0
        f.coQuality.SelectedIndex = 3
        f.coOrientation.SelectedIndex = 1
        f.tbxPic.Text = "/tmp/none.png"
        f.udSmooth.Value = 240
        f.tbxSpace.Text = "12"
        f.cbIntro.Checked = True

        Assert.Equal(0, ClosingMessages(AddressOf f.buSave.PerformClick))

        Assert.True(f.IsDisposed)
        AssertStored(255, 1000, 250, 2, 4, 1, "/tmp/none.png", 240, 12, 1)
    End Sub

    <Fact>
    Public Sub SaveAsksTheSwitcherToClose()
        Dim switcherClosed As Boolean = False
        ' Save is expected to find this form by the title "VisualTasks" and ask it to close.
        Dim switcher As New Form With {.Text = "VisualTasks"}
        AddHandler switcher.FormClosed, Sub() switcherClosed = True
        Show(switcher)
        Dim f As Config = Open()

        Assert.Equal(0, ClosingMessages(AddressOf f.buSave.PerformClick))

        ' The close request arrives as a window event, so the loop pumps messages for up to ten
        ' seconds until FormClosed fires.
        Dim until As Date = Date.Now.AddSeconds(10)
        Do While Not switcherClosed AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(switcherClosed)
    End Sub

    <Fact>
    Public Sub SaveWritesTheNamesToAppsConf()
        Dim f As Config = Open()
        f.lbxApps.Items.Add("Desktop")
        f.lbxApps.Items.Add("Start Menu")

        Assert.Equal(0, ClosingMessages(AddressOf f.buSave.PerformClick))

        Dim bytes As Byte() = File.ReadAllBytes(appsConf)
        ' FF FE is the UTF-16 little-endian byte order mark.
        Assert.Equal(New Byte() {&HFF, &HFE}, bytes.Take(2))
        Assert.Equal({"Desktop", "Start Menu"}, File.ReadAllLines(appsConf, Encoding.Unicode))
    End Sub

    <Fact>
    Public Sub ExitClosesWithoutWriting()
        Dim f As Config = Open()
        f.txbInterval.Text = "1000"
        f.lbxApps.Items.Add("Desktop")

        f.buExit.PerformClick()

        Assert.True(f.IsDisposed)
        ' Exit must leave both the registry key and apps.conf uncreated.
        Assert.Null(Registry.LocalMachine.OpenSubKey(KeyPath))
        Assert.False(File.Exists(appsConf))
    End Sub

    ' Types the path into the picture field and leaves it, as a user does.
    Private Shared Sub EnterPicturePath(ByVal f As Config, ByVal path As String)
        f.tbxPic.Focus()
        f.tbxPic.Text = path
        ' Moving the focus away makes the picture field lose focus, so its leave handling runs;
        ' DoEvents lets the focus events be handled.
        f.tbxSpace.Focus()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub PicturePathShowsThePictureAndItsSize()
        Dim png As String = WritePng(3, 2)
        Dim f As Config = Open()

        EnterPicturePath(f, png)
        Assert.Equal("3x2", f.laRes.Text)
        Assert.Equal(New Size(3, 2), f.pic1.Image.Size)

        EnterPicturePath(f, png & ".missing")
        ' A path to a missing file leaves the earlier picture and its size shown.
        Assert.Equal("3x2", f.laRes.Text)

        ' A new picture releases the one shown before.
        Dim shown As Image = f.pic1.Image
        EnterPicturePath(f, WritePng(4, 1))
        Assert.Equal("4x1", f.laRes.Text)
        ' Reading Width of a disposed System.Drawing image throws ArgumentException, which shows
        ' that the old picture was released.
        Assert.Throws(Of ArgumentException)(Function() shown.Width)
    End Sub

    <Fact>
    Public Sub AddAndRemoveNames()
        Dim f As Config = Open()
        ' PerformClick raises Click only when the button can be selected, so the tab holding the
        ' buttons is shown first.
        f.TabControl1.SelectedTab = f.TabPage3
        Application.DoEvents()

        f.tbxApp.Text = "Desktop"
        f.buAdd.PerformClick()
        f.tbxApp.Text = "Start"
        f.buAdd.PerformClick()
        Assert.Equal({"Desktop", "Start"}, f.lbxApps.Items.Cast(Of String)())
        Assert.Equal("", f.tbxApp.Text)

        ' With nothing selected, Remove is expected to leave both names.
        f.lbxApps.SelectedIndex = -1
        f.buRemove.PerformClick()
        Assert.Equal(2, f.lbxApps.Items.Count)

        f.lbxApps.SelectedIndex = 1
        f.buRemove.PerformClick()
        Assert.Equal({"Desktop"}, f.lbxApps.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub NonNumericIntervalShowsMessageAndKeepsFormOpen()
        Dim f As Config = Open()
        f.udOpacity.Value = 42
        f.txbInterval.Text = "soon"

        ' One message box is expected; values handled before the interval are already stored, so
        ' Opacity 42 is saved while CaptureInterval is not.
        Assert.Equal(1, ClosingMessages(AddressOf f.buSave.PerformClick))
        ' The key is closed, so what was set is in Mono's registry files at once.
        Assert.True(File.Exists(Path.Combine(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "LocalMachine/software/wolf/tools/visualtasks/values.xml")))

        Assert.False(f.IsDisposed)
        Assert.True(f.Visible)
        Assert.Equal(42, Stored("Opacity"))
        Assert.Null(Stored("CaptureInterval"))
    End Sub

End Class
