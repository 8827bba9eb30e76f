' On load, the form writes an embedded executable, its interop libraries, an icon and a set of
' language XML files into a folder under Program Files. It then reads each file in the language
' folder and adds one button per file, labelled from the file's first table row. Clicking a button
' copies that language file to dil.xml in the same folder, disposes the form and starts the copied
' executable. The shared BCount counter, raised in the load loop, decides where Addbutton places
' each button. The mouse overrides let the user drag the borderless area of the form to move it.
Imports System.IO
Public Class Form1
    Public But As New Button
    ''' <summary>
    ''' BCount rises once per file read, including files with no rows that get no button, so such a
    ''' file leaves an empty slot in the layout.
    ''' </summary>
    Public BCount As Integer
    Dim _StartXY As Point
    Dim _MouseDown As Boolean
    Sub New()
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Screen coordinates are stored rather than e.Location, so the offset stays correct while
        ' the form moves under the cursor.
        _StartXY = MousePosition
        _MouseDown = True
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _MouseDown Then
            ' The offset is measured from the last move event. For example, a start of (100,100)
            ' and a current position of (105,98) shift the form 5 right and 2 up. Resetting the
            ' base afterwards stops the same movement from being applied twice.
            Dim x As Integer = MousePosition.X - _StartXY.X
            Dim y As Integer = MousePosition.Y - _StartXY.Y
            Me.Left += x
            Me.Top += y
            _StartXY = MousePosition
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        _MouseDown = False
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.fidyoikon


        Dim yol As String
        yol = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\"
        '-----------------------klasörs oluşturuyoruz.------------------------
        Directory.CreateDirectory(yol)
        Directory.CreateDirectory(yol & "diller\")
        '-----------------------yazılımı kopyalıyoruz.------------------------
        Dim fs As New FileStream(yol & "fidyo.exe", FileMode.Create, FileAccess.Write)
        fs.Write(My.Resources.Fidyo, 0, My.Resources.Fidyo.Length)
        fs.Dispose()
        Dim fi As New FileStream(yol & "Interop.ShockwaveFlashObjects.dll", FileMode.Create, FileAccess.Write)
        fi.Write(My.Resources.Interop_ShockwaveFlashObjects, 0, My.Resources.Interop_ShockwaveFlashObjects.Length)
        fi.Dispose()
        Dim di As New FileStream(yol & "AxInterop.ShockwaveFlashObjects.dll", FileMode.Create, FileAccess.Write)
        di.Write(My.Resources.AxInterop_ShockwaveFlashObjects, 0, My.Resources.AxInterop_ShockwaveFlashObjects.Length)
        di.Dispose()
        Dim ei As New FileStream(yol & "Interop.IWshRuntimeLibrary.dll", FileMode.Create, FileAccess.Write)
        ei.Write(My.Resources.Interop_IWshRuntimeLibrary, 0, My.Resources.Interop_IWshRuntimeLibrary.Length)
        ei.Dispose()
        Dim ui As New FileStream(yol & "fidyoikon.ico", FileMode.Create, FileAccess.Write)
        ui.Write(My.Resources.ikonbyte, 0, My.Resources.ikonbyte.Length)
        ui.Dispose()
        '-----------------------dilleri kopyalıyoruz.------------------------
        txtkaydet(My.Resources.ar, yol & "diller\ar.xml")
        txtkaydet(My.Resources.bg, yol & "diller\bg.xml")
        txtkaydet(My.Resources.cs, yol & "diller\cs.xml")
        txtkaydet(My.Resources.da, yol & "diller\da.xml")
        txtkaydet(My.Resources.de, yol & "diller\de.xml")
        txtkaydet(My.Resources.el, yol & "diller\el.xml")
        txtkaydet(My.Resources.en_gb, yol & "diller\en_gb.xml")
        txtkaydet(My.Resources.en_us, yol & "diller\en_us.xml")
        txtkaydet(My.Resources.es, yol & "diller\es.xml")
        txtkaydet(My.Resources.fi, yol & "diller\fi.xml")
        txtkaydet(My.Resources.fr, yol & "diller\fr.xml")
        txtkaydet(My.Resources.hr, yol & "diller\hr.xml")
        txtkaydet(My.Resources.hu, yol & "diller\hu.xml")
        txtkaydet(My.Resources.it, yol & "diller\it.xml")
        txtkaydet(My.Resources.ja, yol & "diller\ja.xml")
        txtkaydet(My.Resources.ko, yol & "diller\ko.xml")
        txtkaydet(My.Resources.nl, yol & "diller\nl.xml")
        txtkaydet(My.Resources.no, yol & "diller\no.xml")
        txtkaydet(My.Resources.pl, yol & "diller\pl.xml")
        txtkaydet(My.Resources.pt_br, yol & "diller\pt_br.xml")
        txtkaydet(My.Resources.ru, yol & "diller\ru.xml")
        txtkaydet(My.Resources.sk, yol & "diller\sk.xml")
        txtkaydet(My.Resources.sv, yol & "diller\sv.xml")
        txtkaydet(My.Resources.tr, yol & "diller\tr.xml")
        txtkaydet(My.Resources.zh_cn, yol & "diller\zh_cn.xml")
        txtkaydet(My.Resources.zh_tw, yol & "diller\zh_tw.xml")

        Dim DilKlasoru As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\diller\")
        ' Buttons come from whatever files are in the folder at this point, which can include
        ' files left there earlier, not only the 26 written above.
        Dim DilDosyalari As FileInfo() = DilKlasoru.GetFiles

        For Each DilDosyasi As FileInfo In DilDosyalari
            BCount += 1


            Dim ds As New DataSet
            ds.ReadXml(DilDosyasi.FullName)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The label is the second column of the first row of the first table in the XML.
                ' The full path goes to Addbutton, which stores it as the button tag.
                Addbutton(ds.Tables(0).Rows(0).Item(1).ToString, DilDosyasi.FullName)
            End If
            ds.Dispose()

        Next
        ' With up to 16 files, the form is one column wide and 32 pixels tall per file plus 40.
        ' With the 26 files written above, the width becomes 440 for two columns and the height
        ' keeps its designer value.
        If DilKlasoru.GetFiles.Length <= 16 Then
            Me.Width = 220
            Me.Height = (DilKlasoru.GetFiles.Length * 32) + 40
        ElseIf DilKlasoru.GetFiles.Length <= 32 Then
            Me.Width = 440
        End If
    End Sub
    ''' <summary>
    ''' StreamWriter(path) creates or overwrites the file.
    ''' </summary>
    Function txtkaydet(ByVal strData As String, ByVal FullPath As String) As Boolean
        Dim objWriter As StreamWriter
        Try
            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            Return True
        Catch Ex As Exception
            Return False
        End Try
    End Function
    Sub Addbutton(ByVal text As String, ByVal tag As String)
        But = New Button
        But.AutoSize = True
        But.Text = text
        But.Height = 30
        But.Font = New Font("Trebuchet MS", 10, FontStyle.Bold)
        But.ForeColor = Color.Black
        But.ImeMode = ImeMode.NoControl
        But.Margin = New Padding(0)
        But.UseVisualStyleBackColor = True
        ' Buttons fill columns of 16 slots each. For example, BCount 18 gives a Top of (18-17)*32
        ' = 32 and a Left of 220, which is the second slot of the second column. A height of 30 on
        ' a 32-pixel step leaves a 2-pixel gap between buttons.
        If BCount <= 16 Then
            But.Top = (BCount - 1) * 32
            But.Left = 20
        ElseIf BCount <= 32 Then
            But.Top = (BCount - 17) * 32
            But.Left = 220
        Else
            But.Top = (BCount - 33) * 32
            But.Left = 440
        End If
        But.Tag = tag
        AddHandler But.Click, AddressOf dilayarla
        Me.Controls.Add(But)
    End Sub
    Private Sub dilayarla(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' sender.tag is resolved late-bound to the language file path stored by Addbutton. The
        ' copy overwrites any existing dil.xml before the program is started.
        IO.File.Copy(sender.tag, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\dil.xml", True)
        Me.Dispose()
        Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\fidyo.exe")
    End Sub
End Class
