' Settings form that loads the VisualTasks options from a registry key under HKEY_LOCAL_MACHINE,
' and an app list from apps.conf beside the executable, into its controls, then writes them back
' on save. Load uses a default for each missing value, picks combo items whose text matches the
' stored value, and fills the list box. Save parses the control contents to integers, writes every
' value, closes a window titled VisualTasks if one is found, and rewrites apps.conf. SetImage
' serves load, browse and focus loss to preview the background picture and show its size.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports WolfCF

Public Class Config

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Folder of the running assembly; apps.conf is read from and written to this folder.
    ''' </summary>
    Private appldir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    ''' <summary>
    ''' Entry point that runs the message loop on the default instance of this form.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(My.Forms.Config)
    End Sub

    ''' <summary>
    ''' Opens the key for writing, creating it if absent. A value that fails to parse, such as "abc"
    ''' in txbInterval, throws at that line, so later values and apps.conf are not written; the
    ''' error is shown and Finally still closes the key.
    ''' </summary>
    Private Sub buSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buSave.Click
        Dim rk As RegistryKey = Nothing
        Try
            rk = Registry.LocalMachine.OpenSubKey("Software\wolf\Tools\VisualTasks", True)
            If IsNothing(rk) Then
                rk = Registry.LocalMachine.CreateSubKey("Software\wolf\Tools\VisualTasks")
            End If
            rk.SetValue("Opacity", Integer.Parse(udOpacity.Value))
            rk.SetValue("CaptureInterval", Integer.Parse(txbInterval.Text))
            rk.SetValue("ScanShot", Integer.Parse(tbxScan.Text))
            ' With no selection, Layout is stored as 3 and snapQuality as 2.
            rk.SetValue("Layout", If(IsNothing(cobLayout.SelectedItem), 3, Integer.Parse(cobLayout.SelectedItem)))
            rk.SetValue("snapQuality", If(IsNothing(coQuality.SelectedItem), 2, Integer.Parse(coQuality.SelectedItem)))
            ' Orientation is stored as 0 for "Left/Right" or no selection and 1 for any other
            ' item; load maps 0 back to index 0 and any other number to index 1.
            If IsNothing(coOrientation.SelectedItem) OrElse coOrientation.SelectedItem.Equals("Left/Right") Then
                rk.SetValue("Orientation", 0)
            Else
                rk.SetValue("Orientation", 1)
            End If

            rk.SetValue("Background", tbxPic.Text)
            rk.SetValue("Smoothness", Integer.Parse(udSmooth.Value))
            rk.SetValue("PicSpace", Integer.Parse(tbxSpace.Text))
            ' The check state is stored as a number, so load can assign it straight back to
            ' CheckState.
            rk.SetValue("IntroAnimation", Integer.Parse(cbIntro.CheckState))
            rk.Close()
            ' Closing the form does not end this handler; the steps below still run.
            Me.Close()

            ' Win32Window is asked for a window titled VisualTasks, and WM_CLOSE is sent only when
            ' a handle comes back.
            Dim vt As IntPtr = Win32Window.FindWindow(Nothing, "VisualTasks")
            If vt <> Nothing Then
                Win32Window.SendMessage(vt, Win32Window.WindowMessage.WM_CLOSE, 0, 0)
            End If

            ' False overwrites the file, writing one list item per line in UTF-16.
            Dim sw As StreamWriter = New StreamWriter((appldir & "\apps.conf"), False, New System.Text.UnicodeEncoding())

            Dim s As String
            For Each s In lbxApps.Items
                sw.WriteLine(s)
            Next
            sw.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If Not IsNothing(rk) Then rk.Close()
        End Try
    End Sub

    Private Sub buExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' If the key does not exist, the method returns at once, so the controls keep their designer
    ''' values and apps.conf is not read.
    ''' </summary>
    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim rk As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\wolf\Tools\VisualTasks", True)
            Dim i As Integer
            If (IsNothing(rk)) Then
                Return
            End If
            ' IIf evaluates both branches, so each value is read twice; missing values fall back
            ' to defaults such as 2000 for the interval.
            txbInterval.Text = IIf(IsNothing(rk.GetValue("CaptureInterval")), 2000, rk.GetValue("CaptureInterval"))
            tbxScan.Text = IIf(IsNothing(rk.GetValue("ScanShot")), 500, rk.GetValue("ScanShot"))
            tbxSpace.Text = IIf(IsNothing(rk.GetValue("PicSpace")), 0, rk.GetValue("PicSpace"))
            cbIntro.CheckState = IIf(IsNothing(rk.GetValue("IntroAnimation")), 0, rk.GetValue("IntroAnimation"))
            udSmooth.Value = IIf(IsNothing(rk.GetValue("Smoothness")), 10, rk.GetValue("Smoothness"))
            udOpacity.Value = IIf(IsNothing(rk.GetValue("Opacity")), 130, rk.GetValue("Opacity"))
            tbxPic.Text = IIf(IsNothing(rk.GetValue("Background")), "", rk.GetValue("Background"))
            SetImage(tbxPic.Text)

            ' The stored Layout is compared as text with each combo item. If nothing matches,
            ' SelectedIndex is left as it was.
            Dim tex As String = IIf(IsNothing(rk.GetValue("Layout")), "", rk.GetValue("Layout")).ToString()
            If Not IsNothing(tex) Then
                For i = 0 To cobLayout.Items.Count - 1 Step 1
                    If tex.Equals(cobLayout.Items.Item(i)) Then
                        cobLayout.SelectedIndex = i
                    End If
                Next
            End If
            tex = IIf(IsNothing(rk.GetValue("snapQuality")), 2, rk.GetValue("snapQuality")).ToString()
            If Not IsNothing(tex) Then
                For i = 0 To coQuality.Items.Count - 1 Step 1
                    If tex.Equals(coQuality.Items.Item(i)) Then
                        coQuality.SelectedIndex = i
                    End If
                Next
            End If

            Dim ori As Integer = IIf(IsNothing(rk.GetValue("Orientation")), 0, rk.GetValue("Orientation"))
            If ori = 0 Then
                coOrientation.SelectedIndex = 0
            Else
                coOrientation.SelectedIndex = 1
            End If
            rk.Close()
            If File.Exists(appldir & "\apps.conf") Then
                ' True makes the reader detect the byte order mark, so it decodes the UTF-16 file
                ' that save writes.
                Dim sr As StreamReader = New StreamReader((appldir & "\apps.conf"), True)
                Do While Not sr.EndOfStream
                    lbxApps.Items.Add(sr.ReadLine())
                Loop
                sr.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbxPic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxPic.LostFocus
        SetImage(tbxPic.Text)
    End Sub

    Private Sub buBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buBrowse.Click
        ' With FileName cleared first, a cancelled dialog puts an empty path in the text box, and
        ' SetImage then skips it.
        ofdFile.FileName = ""
        ofdFile.Filter = "JPG|*.jpg|GIF|*.gif|PNG|*.png"
        ofdFile.ShowDialog()
        tbxPic.Text = ofdFile.FileName
        SetImage(tbxPic.Text)
    End Sub

    ''' <summary>
    ''' Does nothing unless the file exists. The new bitmap is assigned before the old image is
    ''' disposed, so the picture box never holds a disposed image. The label reads, for example,
    ''' "1024x768".
    ''' </summary>
    Private Sub SetImage(ByVal tex As String)
        If (File.Exists(tex)) Then
            Dim b As New Bitmap(tex)
            Dim old As Image = pic1.Image
            pic1.Image = b
            If Not IsNothing(old) Then old.Dispose()
            laRes.Text = b.Width & "x" & b.Height

        End If
    End Sub

    Private Sub buAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buAdd.Click
        ' Empty or duplicate entries are added as typed.
        lbxApps.Items.Add(tbxApp.Text)
        tbxApp.Text = ""
    End Sub

    Private Sub buRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buRemove.Click
        ' Removes only the selected entry; does nothing when no entry is selected.
        If Not IsNothing(lbxApps.SelectedItem) Then
            lbxApps.Items.RemoveAt(lbxApps.SelectedIndex)
        End If
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub
End Class
