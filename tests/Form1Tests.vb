' Form1's jobs as the program runs them: options set on its own controls, Renomer clicked and its
' folder dialog answered, the four workers renaming the photos, and in mode Convertir the nickname
' asked through the form Dialog.
Public Class Form1Tests
    Implements IDisposable

    ' tests/photos: canon1 and canon2 by a "Canon EOS 5D" (2026:07:14 09:05:07, 2026:07:15 10:00:00),
    ' nikon by a "NIKON D70" (2025:12:24 18:30:00), sans-exif with no EXIF at all.
    Private ReadOnly Dossier As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Fenetre As New Form1
    Private ReadOnly Questions As New List(Of String)
    Private ReadOnly Suivis As New HashSet(Of Form)

    Public Sub New()
        Fenetre.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fenetre.Dispose()
        Directory.Delete(Dossier, True)
    End Sub

    Private Sub Copier(ByVal photo As String, Optional ByVal nom As String = Nothing)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "photos", photo), Path.Combine(Dossier, If(nom, photo)))
    End Sub

    Private Function Controle(Of T As Control)(ByVal nom As String) As T
        Return CType(Fenetre.Controls.Find(nom, True)(0), T)
    End Function

    Private Function Champ(ByVal nom As String) As Object
        Return GetType(Form1).GetField(nom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Fenetre)
    End Function

    ' Clicks Renomer, answers its folder dialog with Dossier and each Dialog with the nickname
    ' that nommer gives for its question, and waits until the four workers are done.
    Private Sub Renomer(Optional ByVal nommer As Func(Of String, String) = Nothing)
        Dim navigateur = CType(GetType(Form1).GetProperty("FolderBrowserDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Fenetre), FolderBrowserDialog)
        navigateur.SelectedPath = Dossier
        Dim repondeur As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler repondeur.Tick, Sub() Repondre(nommer)
        repondeur.Start()
        Controle(Of Button)("ButtonRename").PerformClick()
        ' Renomer stays off while the workers run, so a second run cannot start under them.
        Assert.False(Controle(Of Button)("ButtonRename").Enabled And Not CBool(Champ("ToBeStopped")), "Renomer is on while the workers run")
        Dim fin = DateTime.Now.AddSeconds(30)
        While Not CBool(Champ("ToBeStopped")) And DateTime.Now < fin
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        repondeur.Dispose()
        Assert.True(CBool(Champ("ToBeStopped")), "the workers did not finish")
        Assert.True(Controle(Of Button)("ButtonRename").Enabled, "Renomer is not on again")
    End Sub

    ' The folder dialog gets OK. A Dialog's first question is answered from here, the next ones
    ' as soon as it shows again.
    Private Sub Repondre(ByVal nommer As Func(Of String, String))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is Fenetre Or Not f.Visible Then Continue For
            If TypeOf f Is Dialog Then
                If Suivis.Add(f) Then
                    Dim reponse As Action = Sub()
                                                Questions.Add(f.Text)
                                                f.Controls.Find("TextBoxNom", True)(0).Text = nommer(f.Text)
                                                f.AcceptButton.PerformClick()
                                            End Sub
                    AddHandler f.VisibleChanged, Sub() If f.Visible Then f.BeginInvoke(reponse)
                    f.Invoke(reponse)
                End If
            Else
                For Each b In f.Controls.OfType(Of Button)().Where(Function(c) c.Text = "OK")
                    b.PerformClick()
                Next
            End If
        Next
    End Sub

    Private Function Noms() As String()
        Return Directory.GetFiles(Dossier).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub RenamesAfterDateIndexCameraHeaderAndSuffix()
        Copier("canon1.jpg")
        Copier("nikon.jpg")
        Copier("sans-exif.jpg")
        Controle(Of TextBox)("TextBoxEntete").Text = "Vacances"
        Controle(Of CheckBox)("CheckBoxIndex").Checked = True
        Controle(Of RadioButton)("RBAppareilPhotoOui").Checked = True
        Controle(Of TextBox)("TextBoxFinale").Text = "fin"
        Renomer()
        ' The index is the photo's place in the folder's listing, plus one.
        Dim images = CType(Champ("Images"), String())
        Dim index = Function(photo As String) Format(Array.FindIndex(images, Function(f) Path.GetFileName(f) = photo) + 1, "0000")
        Dim attendus = {"Vacances 2026-07-14 09h05'07 " + index("canon1.jpg") + " Canon EOS 5D fin.jpg",
                        "Vacances 2025-12-24 18h30'00 " + index("nikon.jpg") + " NIKON D70 fin.jpg",
                        index("sans-exif.jpg") + " fin.jpg"}
        Assert.Equal(attendus.OrderBy(Function(n) n), Noms())
    End Sub

    <Fact>
    Public Sub WithoutHeaderTheDateComesFirstAndAnExistingNameIsKept()
        Copier("canon1.jpg")
        Copier("canon1.jpg", "2026-07-14 09h05'07.jpg")
        Copier("nikon.jpg")
        Controle(Of RadioButton)("RBAppareilPhotoNon").Checked = True
        Renomer()
        Assert.Equal({"2025-12-24 18h30'00.jpg", "2026-07-14 09h05'07.jpg", "canon1.jpg"}, Noms())
    End Sub

    <Fact>
    Public Sub ConvertirAsksOncePerCameraAndAgainAfterAnEmptyName()
        Copier("canon1.jpg")
        Copier("canon2.jpg")
        Copier("nikon.jpg")
        Renomer(Function(q) If(Questions.Count = 1, "", If(q.EndsWith("NIKON D70"), "maman", "papa")))
        Dim question = "Quel nom veux-tu associer à l'appareil "
        Assert.Equal(Questions(0), Questions(1))
        Assert.Equal({question + "Canon EOS 5D", question + "NIKON D70"}, Questions.Distinct().OrderBy(Function(q) q))
        Assert.Equal(3, Questions.Count)
        Assert.Equal({"2025-12-24 18h30'00 maman.jpg", "2026-07-14 09h05'07 papa.jpg", "2026-07-15 10h00'00 papa.jpg"}, Noms())
    End Sub

End Class
