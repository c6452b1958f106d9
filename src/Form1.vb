Imports System
Imports System.Threading
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Windows.Media.Imaging

''' <summary>
''' Form1 renames every .jpg in a chosen folder using four worker threads, T0 to T3. A fifth thread,
''' demandeConversion, asks the user for camera nicknames.
''' </summary>
Public Class Form1
#Region "Declaration Variables"
    ''' <summary>
    ''' Appareil and Correspondance are parallel arrays: entry j holds a camera model and the
    ''' nickname given for it. Only the first NbAppareils entries are valid.
    ''' </summary>
    Dim Appareil(10000) As String
    Dim Correspondance(10000) As String
    Dim Images() As String  ' nom des images
    Dim Conv() As Integer   ' images converties : 1 dès qu'une tâche a pris l'image
    ''' <summary>
    ''' There is one slot per worker, indexed by Pict 0 to 3. A worker puts a camera model in
    ''' Demande and waits for the nickname in Retour.
    ''' </summary>
    Dim Demande(3) As String
    Dim Retour(4) As String
    Dim ToBeStopped As Boolean
    Dim NbTachesFinies As Integer
    Dim NbImages As Integer
    Dim NbAppareils As Integer

#End Region


#Region "Chargement"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' initialisation des choix
        NbAppareils = 0
        ' This selects Convertir, replacing the Oui default set in the designer.
        RBAppareilPhotoConvertir.Checked = True
        RBAppareilPhotoNon.Checked = False
        RBAppareilPhotoOui.Checked = False

        ' indique si toutes les images sont renommées
        ToBeStopped = False

    End Sub

#End Region

    ''' <summary>
    ''' This runs on its own thread until ToBeStopped is set, checking for pending requests every
    ''' 200 ms. It is the only place that adds to Appareil and Correspondance.
    ''' </summary>
    Sub demandeConversion()

        Dim b As Boolean
        While (Not ToBeStopped)

            ' Slots 0 to 3 match the Pict number of the four workers. A non-empty Demande(i) is a
            ' pending request from that worker.
            For i = 0 To 3
                If Not (Demande(i) = "") Then
                    b = True
                    ' The table is checked here as well. A model already named, even by another
                    ' slot earlier in the same pass, gets its stored name without a second dialog.
                    For j = 0 To NbAppareils - 1
                        If Demande(i) = Appareil(j) Then
                            Retour(i) = Correspondance(j)
                            b = False
                            Exit For
                        End If
                    Next
                    If b = True Then
                        ' The model is stored before the dialog, and NbAppareils is raised only
                        ' after Retour is set. Workers scanning the table therefore never count
                        ' this entry before its name is filled in.
                        Appareil(NbAppareils) = Demande(i)
                        Dialog.Text = "Quel nom veux-tu associer à l'appareil " + Demande(i)
                        ' The question comes back until a name is confirmed with OK.
                        Do
                            Dialog.TextBoxNom.Text = ""
                        Loop Until Dialog.ShowDialog() = DialogResult.OK And Dialog.TextBoxNom.Text <> ""
                        Correspondance(NbAppareils) = Dialog.TextBoxNom.Text
                        Retour(i) = Correspondance(NbAppareils)
                        NbAppareils = NbAppareils + 1
                    End If
                    ' Clearing the request stops the next pass from asking again. The worker also
                    ' clears its own slot once it has read Retour.
                    Demande(i) = ""
                End If
            Next
            Thread.Sleep(200)
        End While
    End Sub

#Region "Thread"

    Sub T0()
        For i As Integer = 0 To NbImages - 1
            ' Each worker scans the whole list. Interlocked.Exchange marks the image and returns its
            ' old mark in one step, so only the first worker to reach it renames it.
            If Interlocked.Exchange(Conv(i), 1) = 0 Then
                renameFile0(i, 0)
            End If
        Next
        ' The last of the four workers to finish its scan sets this, which ends the loop in
        ' demandeConversion.
        If Interlocked.Increment(NbTachesFinies) = 4 Then ToBeStopped = True

    End Sub

    ''' <summary>
    ''' This is the same scan as T0, using renameFile1 and slot 1.
    ''' </summary>
    Sub T1()
        For i As Integer = 0 To NbImages - 1
            If Interlocked.Exchange(Conv(i), 1) = 0 Then
                renameFile1(i, 1)
            End If
        Next
        If Interlocked.Increment(NbTachesFinies) = 4 Then ToBeStopped = True

    End Sub

    ''' <summary>
    ''' This is the same scan as T0, using renameFile2 and slot 2.
    ''' </summary>
    Sub T2()
        For i As Integer = 0 To NbImages - 1
            If Interlocked.Exchange(Conv(i), 1) = 0 Then
                renameFile2(i, 2)
            End If
        Next

        If Interlocked.Increment(NbTachesFinies) = 4 Then ToBeStopped = True

    End Sub

    ''' <summary>
    ''' This is the same scan as T0, using renameFile3 and slot 3.
    ''' </summary>
    Sub T3()
        For i As Integer = 0 To NbImages - 1
            If Interlocked.Exchange(Conv(i), 1) = 0 Then
                renameFile3(i, 3)
            End If
        Next

        If Interlocked.Increment(NbTachesFinies) = 4 Then ToBeStopped = True

    End Sub

#End Region

#Region "affichage image"
    ' à cause des threads
    Public Delegate Sub SetImageCallback(ByRef IMG As Image)

    ''' <summary>
    ''' These are called through Invoke from the workers. The clone gives the preview its own copy
    ''' of the image loaded into the temporary PictureBox.
    ''' </summary>
    Private Sub SetPict0(ByRef IMG As Image)
        PictureBox.Image = CType(IMG.Clone(), Image)
    End Sub
    Private Sub SetPict1(ByRef IMG As Image)
        PictureBox1.Image = CType(IMG.Clone(), Image)
    End Sub
    Private Sub SetPict2(ByRef IMG As Image)
        PictureBox2.Image = CType(IMG.Clone(), Image)
    End Sub
    Private Sub SetPict3(ByRef IMG As Image)
        PictureBox3.Image = CType(IMG.Clone(), Image)
    End Sub
#End Region

#Region "nom fichier"

    ' traitement fichier image 0
    Sub renameFile0(ByVal IOld As Integer, ByVal Pict As Integer)
        ' renomme l'image old

        ' le fichier à renommer
        Dim pb As PictureBox = New PictureBox
        Dim NameFile As String = Images(IOld)
        ' le format de nom par défaut
        ' pas encore trouvé #### = l'index de l'image
        pb.Load(NameFile)

        ' Invoke runs SetPict0 on the UI thread and waits for it. This worker thread must not
        ' touch form controls directly.
        If Pict = 0 Then
            Dim d As New SetImageCallback(AddressOf SetPict0)
            Me.Invoke(d, New Object() {pb.Image})
        End If
        ' The preview has its own clone, so the temporary PictureBox and its image are released.
        pb.Image.Dispose()
        pb.Dispose()


        ' extraction de la date et l'heure uniquement si elle existe
        Dim fs As New FileStream(NameFile, FileMode.Open, FileAccess.Read, FileShare.Read)
        ' With BitmapCacheOption.Default the decoder may read from fs on demand, so fs stays open
        ' until the name is built.
        Dim decoder As New JpegBitmapDecoder(fs, BitmapCreateOptions.PreservePixelFormat, BitmapCacheOption.Default)
        Dim bmp As BitmapSource = decoder.Frames(0)
        Dim metadata As BitmapMetadata = bmp.Metadata
        Dim dateText As String
        Dim result As String
        Dim i As Integer
        Dim Year, Month, Day, Hour, Minute, Second As String
        Dim folder As String
        folder = System.IO.Path.GetDirectoryName(NameFile)
        i = 0
        ' The new name stays in the same folder. Parts are added in this order: header, date,
        ' time, index, camera, suffix, then .jpg.
        result = folder + "\"
        ' In VB, comparing a String to Nothing is also true for an empty string, so a blank
        ' DateTaken is treated as missing. The header is only added inside this block, so a photo
        ' without a date gets no header.
        If Not (metadata.DateTaken = Nothing) Then
            dateText = CDate(metadata.DateTaken).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            ' il est organisé jj/mm/aaaa hh:mm:ss
            i = InStr(dateText, "/")
            ' DateTaken is in the current culture's form, so it is read back in that culture and
            ' written again as dd/mm/yyyy hh:mm:ss. Each step cuts the text at the next separator.
            ' The date is written later as yyyy-mm-dd, and a time like 09:05:07 becomes 09h05'07.
            Day = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, "/")
            Month = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)

            i = InStr(dateText, " ")
            Year = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Hour = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Minute = Strings.Left(dateText, i - 1)
            Second = Strings.Right(dateText, Len(dateText) - i)
            i = 0
            ' toutes ces informations sont uniquement là si elles existent
            If TextBoxEntete.Text <> "" Then
                i = i + 1
                ' si il y a un entete, il est inserer au début du nom
                result = result + TextBoxEntete.Text
            End If

            If CheckBoxDate.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Year + "-" + Month + "-" + Day
            End If
            If CheckBoxHeure.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Hour + "h" + Minute + "'" + Second
            End If

        End If

        ' i counts the parts written so far, and a space is added only before a part when i > 0.
        ' Without a date, i is still 0 here, so the index comes first.
        If CheckBoxIndex.Checked Then
            If i > 0 Then result = result + " "
            i = i + 1
            ' The index is the image's position in the folder list plus one, padded to four
            ' digits. IOld 0 gives 0001 and IOld 41 gives 0042. Values of 10000 and above simply
            ' get more digits.
            result = result + Format((IOld + 1), "0000")
        End If
        ' This uses the raw model from the metadata, while the Convertir branch below uses the
        ' nickname. A model that is Nothing or empty adds nothing.
        If RBAppareilPhotoOui.Checked And Not (metadata.CameraModel = Nothing) Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + metadata.CameraModel
        End If

        If RBAppareilPhotoConvertir.Checked And Not (metadata.CameraModel = Nothing) Then


            Dim Nom As String = ""
            ' With an empty table the lookup is skipped and the request always goes to
            ' demandeConversion, which repeats the lookup itself.
            If NbAppareils = 0 Then
                Demande(Pict) = metadata.CameraModel
                ' The worker blocks here, polling every 200 ms, until demandeConversion answers in
                ' Retour(Pict). The loop ends only when that answer is a non-empty string, which
                ' demandeConversion gives once a name is confirmed.
                While (Retour(Pict) = "")
                    Thread.Sleep(200)
                End While
                Nom = Retour(Pict)
                Demande(Pict) = ""
                Retour(Pict) = ""
            Else

                Dim b As Boolean

                b = True

                ' Only entries below NbAppareils are searched. A model being named in the dialog
                ' at this moment is not counted yet, so it is sent as a new request, and
                ' demandeConversion then finds it in the table on a later pass.
                For j = 0 To NbAppareils - 1
                    If Appareil(j) = metadata.CameraModel Then
                        b = False
                        Nom = Correspondance(j)
                        Exit For
                    End If
                Next

                If b = True Then
                    Demande(Pict) = metadata.CameraModel
                    While (Retour(Pict) = "")
                        Thread.Sleep(200)
                    End While
                    Nom = Retour(Pict)
                    Demande(Pict) = ""
                    Retour(Pict) = ""
                End If

            End If


            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Nom
            Demande(Pict) = ""
        End If

        If Not TextBoxFinale.Text = "" Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + TextBoxFinale.Text
        End If
        ' The extension is always written as lowercase .jpg.
        result = result + ".jpg"
        ' All metadata has been read above, so the stream is closed before the rename moves this
        ' file.
        fs.Close()

        ' An existing file with the new name is never overwritten; the image keeps its old name
        ' instead. When the name is unchanged, nothing is done. The workers check and rename one
        ' at a time, so two photos given the same name cannot both pass the check.
        SyncLock Images
            If Not FileExists(result) Then
                If Not (NameFile = result) Then
                    Rename(NameFile, result)
                End If
            End If
        End SyncLock


    End Sub

    ' traitement fichier image 1
    Sub renameFile1(ByVal IOld As Integer, ByVal Pict As Integer)
        ' renomme l'image old

        ' le fichier à renommer
        Dim pb As PictureBox = New PictureBox
        ' These are the same steps as renameFile0, with Pict 1 as this worker's slot in Demande
        ' and Retour and PictureBox1 for the preview. Any change must be repeated in all four
        ' copies.
        Dim NameFile As String = Images(IOld)
        ' le format de nom par défaut
        ' pas encore trouvé #### = l'index de l'image
        pb.Load(NameFile)

        If Pict = 1 Then
            Dim d As New SetImageCallback(AddressOf SetPict1)
            Me.Invoke(d, New Object() {pb.Image})
        End If
        pb.Image.Dispose()
        pb.Dispose()

        ' extraction de la date et l'heure uniquement si elle existe
        Dim fs As New FileStream(NameFile, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim decoder As New JpegBitmapDecoder(fs, BitmapCreateOptions.PreservePixelFormat, BitmapCacheOption.Default)
        Dim bmp As BitmapSource = decoder.Frames(0)
        Dim metadata As BitmapMetadata = bmp.Metadata
        Dim dateText As String
        Dim result As String
        Dim i As Integer
        Dim Year, Month, Day, Hour, Minute, Second As String
        Dim folder As String
        folder = System.IO.Path.GetDirectoryName(NameFile)
        i = 0
        result = folder + "\"
        If Not (metadata.DateTaken = Nothing) Then
            dateText = CDate(metadata.DateTaken).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            ' il est organisé jj/mm/aaaa hh:mm:ss
            i = InStr(dateText, "/")
            Day = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, "/")
            Month = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)

            i = InStr(dateText, " ")
            Year = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Hour = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Minute = Strings.Left(dateText, i - 1)
            Second = Strings.Right(dateText, Len(dateText) - i)
            i = 0
            ' toutes ces informations sont uniquement là si elles existent
            If TextBoxEntete.Text <> "" Then
                i = i + 1
                ' si il y a un entete, il est inserer au début du nom
                result = result + TextBoxEntete.Text
            End If

            If CheckBoxDate.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Year + "-" + Month + "-" + Day
            End If
            If CheckBoxHeure.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Hour + "h" + Minute + "'" + Second
            End If

        End If

        If CheckBoxIndex.Checked Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Format((IOld + 1), "0000")
        End If
        If RBAppareilPhotoOui.Checked And Not (metadata.CameraModel = Nothing) Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + metadata.CameraModel
        End If

        If RBAppareilPhotoConvertir.Checked And Not (metadata.CameraModel = Nothing) Then


            Dim Nom As String = ""
            If NbAppareils = 0 Then
                Demande(Pict) = metadata.CameraModel
                While (Retour(Pict) = "")
                    Thread.Sleep(200)
                End While
                Nom = Retour(Pict)
                Demande(Pict) = ""
                Retour(Pict) = ""
            Else

                Dim b As Boolean

                b = True

                For j = 0 To NbAppareils - 1
                    If Appareil(j) = metadata.CameraModel Then
                        b = False
                        Nom = Correspondance(j)
                        Exit For
                    End If
                Next

                If b = True Then
                    Demande(Pict) = metadata.CameraModel
                    While (Retour(Pict) = "")
                        Thread.Sleep(200)
                    End While
                    Nom = Retour(Pict)
                    Demande(Pict) = ""
                    Retour(Pict) = ""
                End If

            End If

            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Nom
            Demande(Pict) = ""
        End If

        If Not TextBoxFinale.Text = "" Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + TextBoxFinale.Text
        End If
        result = result + ".jpg"
        fs.Close()

        SyncLock Images
            If Not FileExists(result) Then
                If Not (NameFile = result) Then
                    Rename(NameFile, result)
                End If
            End If
        End SyncLock


    End Sub

    ' traitement fichier image 2
    Sub renameFile2(ByVal IOld As Integer, ByVal Pict As Integer)
        ' renomme l'image old

        ' le fichier à renommer
        Dim pb As PictureBox = New PictureBox
        ' These are the same steps as renameFile0, with slot 2 and PictureBox2. Any change must be
        ' repeated in all four copies.
        Dim NameFile As String = Images(IOld)
        ' le format de nom par défaut
        ' pas encore trouvé #### = l'index de l'image
        pb.Load(NameFile)

        If Pict = 2 Then
            Dim d As New SetImageCallback(AddressOf SetPict2)
            Me.Invoke(d, New Object() {pb.Image})
        End If
        pb.Image.Dispose()
        pb.Dispose()

        ' extraction de la date et l'heure uniquement si elle existe
        Dim fs As New FileStream(NameFile, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim decoder As New JpegBitmapDecoder(fs, BitmapCreateOptions.PreservePixelFormat, BitmapCacheOption.Default)
        Dim bmp As BitmapSource = decoder.Frames(0)
        Dim metadata As BitmapMetadata = bmp.Metadata
        Dim dateText As String
        Dim result As String
        Dim i As Integer
        Dim Year, Month, Day, Hour, Minute, Second As String
        Dim folder As String
        folder = System.IO.Path.GetDirectoryName(NameFile)
        i = 0
        result = folder + "\"
        If Not (metadata.DateTaken = Nothing) Then
            dateText = CDate(metadata.DateTaken).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            ' il est organisé jj/mm/aaaa hh:mm:ss
            i = InStr(dateText, "/")
            Day = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, "/")
            Month = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)

            i = InStr(dateText, " ")
            Year = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Hour = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Minute = Strings.Left(dateText, i - 1)
            Second = Strings.Right(dateText, Len(dateText) - i)
            i = 0
            ' toutes ces informations sont uniquement là si elles existent
            If TextBoxEntete.Text <> "" Then
                i = i + 1
                ' si il y a un entete, il est inserer au début du nom
                result = result + TextBoxEntete.Text
            End If

            If CheckBoxDate.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Year + "-" + Month + "-" + Day
            End If
            If CheckBoxHeure.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Hour + "h" + Minute + "'" + Second
            End If

        End If

        If CheckBoxIndex.Checked Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Format((IOld + 1), "0000")
        End If
        If RBAppareilPhotoOui.Checked And Not (metadata.CameraModel = Nothing) Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + metadata.CameraModel
        End If

        If RBAppareilPhotoConvertir.Checked And Not (metadata.CameraModel = Nothing) Then


            Dim Nom As String = ""
            If NbAppareils = 0 Then
                Demande(Pict) = metadata.CameraModel
                While (Retour(Pict) = "")
                    Thread.Sleep(200)
                End While
                Nom = Retour(Pict)
                Demande(Pict) = ""
                Retour(Pict) = ""
            Else

                Dim b As Boolean

                b = True

                For j = 0 To NbAppareils - 1
                    If Appareil(j) = metadata.CameraModel Then
                        b = False
                        Nom = Correspondance(j)
                        Exit For
                    End If
                Next

                If b = True Then
                    Demande(Pict) = metadata.CameraModel
                    While (Retour(Pict) = "")
                        Thread.Sleep(200)
                    End While
                    Nom = Retour(Pict)
                    Demande(Pict) = ""
                    Retour(Pict) = ""
                End If

            End If

            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Nom
            Demande(Pict) = ""
        End If

        If Not TextBoxFinale.Text = "" Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + TextBoxFinale.Text
        End If
        result = result + ".jpg"
        fs.Close()

        SyncLock Images
            If Not FileExists(result) Then
                If Not (NameFile = result) Then
                    Rename(NameFile, result)
                End If
            End If
        End SyncLock


    End Sub

    ' traitement fichier image 3
    Sub renameFile3(ByVal IOld As Integer, ByVal Pict As Integer)
        ' renomme l'image old

        ' le fichier à renommer
        Dim pb As PictureBox = New PictureBox
        ' These are the same steps as renameFile0, with slot 3 and PictureBox3. Any change must be
        ' repeated in all four copies.
        Dim NameFile As String = Images(IOld)
        ' le format de nom par défaut
        ' pas encore trouvé #### = l'index de l'image
        pb.Load(NameFile)

        If Pict = 3 Then
            Dim d As New SetImageCallback(AddressOf SetPict3)
            Me.Invoke(d, New Object() {pb.Image})
        End If
        pb.Image.Dispose()
        pb.Dispose()

        ' extraction de la date et l'heure uniquement si elle existe
        Dim fs As New FileStream(NameFile, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim decoder As New JpegBitmapDecoder(fs, BitmapCreateOptions.PreservePixelFormat, BitmapCacheOption.Default)
        Dim bmp As BitmapSource = decoder.Frames(0)
        Dim metadata As BitmapMetadata = bmp.Metadata
        Dim dateText As String
        Dim result As String
        Dim i As Integer
        Dim Year, Month, Day, Hour, Minute, Second As String
        Dim folder As String
        folder = System.IO.Path.GetDirectoryName(NameFile)
        i = 0
        result = folder + "\"
        If Not (metadata.DateTaken = Nothing) Then
            dateText = CDate(metadata.DateTaken).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            ' il est organisé jj/mm/aaaa hh:mm:ss
            i = InStr(dateText, "/")
            Day = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, "/")
            Month = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)

            i = InStr(dateText, " ")
            Year = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Hour = Strings.Left(dateText, i - 1)
            dateText = Strings.Right(dateText, Len(dateText) - i)
            i = InStr(dateText, ":")
            Minute = Strings.Left(dateText, i - 1)
            Second = Strings.Right(dateText, Len(dateText) - i)
            i = 0
            ' toutes ces informations sont uniquement là si elles existent
            If TextBoxEntete.Text <> "" Then
                i = i + 1
                ' si il y a un entete, il est inserer au début du nom
                result = result + TextBoxEntete.Text
            End If

            If CheckBoxDate.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Year + "-" + Month + "-" + Day
            End If
            If CheckBoxHeure.Checked Then
                If i > 0 Then result = result + " "
                i = i + 1
                result = result + Hour + "h" + Minute + "'" + Second
            End If

        End If

        If CheckBoxIndex.Checked Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Format((IOld + 1), "0000")
        End If
        If RBAppareilPhotoOui.Checked And Not (metadata.CameraModel = Nothing) Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + metadata.CameraModel
        End If

        If RBAppareilPhotoConvertir.Checked And Not (metadata.CameraModel = Nothing) Then


            Dim Nom As String = ""
            If NbAppareils = 0 Then
                Demande(Pict) = metadata.CameraModel
                While Retour(Pict) = ""
                    Thread.Sleep(200)
                End While
                Nom = Retour(Pict)
                Demande(Pict) = ""
                Retour(Pict) = ""
            Else

                Dim b As Boolean

                b = True

                For j = 0 To NbAppareils - 1
                    If Appareil(j) = metadata.CameraModel Then
                        b = False
                        Nom = Correspondance(j)
                        Exit For
                    End If
                Next

                If b = True Then
                    Demande(Pict) = metadata.CameraModel
                    While Retour(Pict) = ""
                        Thread.Sleep(200)
                    End While
                    Nom = Retour(Pict)
                    Demande(Pict) = ""
                    Retour(Pict) = ""
                End If

            End If

            If i > 0 Then result = result + " "
            i = i + 1
            result = result + Nom
            Demande(Pict) = ""
        End If

        If Not TextBoxFinale.Text = "" Then
            If i > 0 Then result = result + " "
            i = i + 1
            result = result + TextBoxFinale.Text
        End If
        result = result + ".jpg"
        fs.Close()

        SyncLock Images
            If Not FileExists(result) Then
                If Not (NameFile = result) Then
                    Rename(NameFile, result)
                End If
            End If
        End SyncLock


    End Sub
#End Region

#Region "bouton renomer"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRename.Click

        ButtonRename.Enabled = False
        TextBoxEntete.Enabled = False
        CheckBoxDate.Enabled = False
        CheckBoxHeure.Enabled = False
        CheckBoxIndex.Enabled = False

        If RBAppareilPhotoConvertir.Checked Then
            RBAppareilPhotoConvertir.Enabled = False
            RBAppareilPhotoNon.Enabled = False
            RBAppareilPhotoOui.Enabled = False
            RBAppareilPhotoConvertir.Checked = True
        End If
        If RBAppareilPhotoNon.Checked Then
            RBAppareilPhotoConvertir.Enabled = False
            RBAppareilPhotoNon.Enabled = False
            RBAppareilPhotoOui.Enabled = False
            RBAppareilPhotoNon.Checked = True
        End If
        If RBAppareilPhotoOui.Checked Then
            RBAppareilPhotoConvertir.Enabled = False
            RBAppareilPhotoNon.Enabled = False
            RBAppareilPhotoOui.Enabled = False
            RBAppareilPhotoOui.Checked = True
        End If
        RBAppareilPhotoOui.Enabled = False

        TextBoxFinale.Enabled = False

        ' recherche de toutes les images
        If (FolderBrowserDialog.ShowDialog = DialogResult.OK) Then
            PictureBox.Visible = True
            Dim SelectedPath As String = FolderBrowserDialog.SelectedPath
            Dim foundFile As String
            Dim imagename As String


            ' nombre d'images
            NbImages = 0
            ' Only the top level of the folder is listed. This first pass just counts the matches
            ' to size the arrays.
            For Each foundFile In My.Computer.FileSystem.GetFiles( _
                SelectedPath, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg")

                NbImages = NbImages + 1
            Next

            ' toutes les images
            ReDim Images(NbImages)
            ReDim Conv(NbImages)
            NbImages = 0
            For Each imagename In My.Computer.FileSystem.GetFiles( _
                SelectedPath, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg")
                Images(NbImages) = imagename
                Conv(NbImages) = 0
                NbImages = NbImages + 1
            Next

            ' quatre taches car laccés à la carte SD laisse parfois le PC planté
            ' le timer ou le balayage de Thread créé trop de paralysie

            ' nouveau traitement : la demande de conversion doit tourner
            ToBeStopped = False
            NbTachesFinies = 0

            ' ToBeStopped is cleared just above so that the conversion thread of this run does not
            ' exit at once when a previous run has set it.
            Dim Thr0 As New System.Threading.Thread(AddressOf T0)
            Thr0.Name = "Images 1"
            Thr0.Start()
            Dim Thr1 As New System.Threading.Thread(AddressOf T1)
            Thr1.Name = "Images 2"
            Thr1.Start()
            Dim Thr2 As New System.Threading.Thread(AddressOf T2)
            Thr2.Name = "Images 3"
            Thr2.Start()
            Dim Thr3 As New System.Threading.Thread(AddressOf T3)
            Thr3.Name = "Images 4"
            Thr3.Start()
            ' The conversion thread is started last. Workers that need a nickname poll Retour
            ' until it answers, so the start order does not matter.
            Dim ThrDemande As New System.Threading.Thread(AddressOf demandeConversion)
            ThrDemande.Name = "Conversion"
            ThrDemande.Start()
            ' Renomer and the options stay off until this run is over: the conversion thread ends
            ' once the four workers are done. DoEvents lets the workers' previews through.
            While ThrDemande.IsAlive
                Application.DoEvents()
                Thread.Sleep(20)
            End While

        End If

        ' The controls are enabled again once the renaming is over, or at once when no folder was
        ' chosen.
        ButtonRename.Enabled = True
        TextBoxEntete.Enabled = True
        CheckBoxDate.Enabled = True
        CheckBoxHeure.Enabled = True
        CheckBoxIndex.Enabled = True
        RBAppareilPhotoConvertir.Enabled = True
        RBAppareilPhotoNon.Enabled = True
        RBAppareilPhotoOui.Enabled = True
        TextBoxFinale.Enabled = True


    End Sub
#End Region


End Class
