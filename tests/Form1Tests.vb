' Each test starts the stand-in of the site's API (stubs/WeasylApi) on a loopback port of its own,
' with its own copy of the data and its own gallery folder, then drives Form1 through its controls.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temp folder named by a fresh GUID, so no two tests share a data
    ''' file or gallery, and Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "weasylhome-" + Guid.NewGuid().ToString("N"))
    Private ReadOnly data As String = IO.Path.Combine(folder, "site.json")
    ''' <summary>
    ''' Full images go under Galleries and thumbnails under Thumbnails, one subfolder per artist,
    ''' both inside the folder that the UserGallery setting points at.
    ''' </summary>
    Private ReadOnly galleries As String = IO.Path.Combine(folder, "gallery", "Galleries")
    Private ReadOnly thumbnails As String = IO.Path.Combine(folder, "gallery", "Thumbnails")
    Private form As Form1
    ' What a step ended in, beside its result: the message boxes that it showed (closed here as a
    ' user presses OK) and the errors that escaped the program's own handlers.
    Private boxes As Integer
    ''' <summary>
    ''' Filled by Escaped; tests that check it expect it empty, meaning the form handled every
    ''' failure itself.
    ''' </summary>
    Private ReadOnly errors As New List(Of Exception)
    ''' <summary>
    ''' Ticks on the UI thread, and a modal message box runs its own message loop, so the box is
    ''' closed while it is up and the form's code after it goes on.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New()
        ' Hooked before any form exists, so exceptions that WinForms routes to ThreadException
        ' during a test are recorded.
        AddHandler Application.ThreadException, AddressOf Escaped
        IO.Directory.CreateDirectory(folder)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site.json"), data)
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As String = CType(free.LocalEndpoint, Net.IPEndPoint).Port.ToString
        free.Stop()
        Dim standin As New Threading.Thread(Sub() WeasylApi.WeasylApi.Main({port, data}))
        standin.IsBackground = True
        standin.Start()
        For tries = 1 To 50
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", CInt(port))
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Global.WeasylHome.My.MySettings.Default("UserGallery") = IO.Path.Combine(folder, "gallery")
        Global.WeasylHome.My.MySettings.Default("XWeasylAPIKey") = "alice-0f3c9e21"
        Global.WeasylHome.My.MySettings.Default("WeasylAPI") = "http://127.0.0.1:" + port + "/api/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Unhooked so that errors raised after this test don't land in its list.
        RemoveHandler Application.ThreadException, AddressOf Escaped
        closer.Dispose()
        ' The form is Nothing when a test never calls Started, as in the StripTags test.
        If form IsNot Nothing Then form.Dispose()
        IO.Directory.Delete(folder, True)
    End Sub

    Private Sub Escaped(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        errors.Add(e.Exception)
    End Sub

    ' Mono shows a message box as a form of its own.
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        ' Matched by type name because Mono's message box form is an internal class; ToList copies
        ' the open forms first, since closing one changes Application.OpenForms during the loop.
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            boxes += 1
            box.Close()
        Next
    End Sub

    ' Changes the stand-in's data, as the site changes between two requests.
    Private Sub SiteChanges(ByVal before As String, ByVal after As String)
        IO.File.WriteAllText(data, IO.File.ReadAllText(data).Replace(before, after))
    End Sub

    ' Puts files into the local gallery before the program starts: a saved work is its full image.
    Private Sub Saved(ByVal artist As String, ByVal ParamArray files As String())
        ' Both folders are made even when no files are given, so Saved with only an artist still
        ' makes that artist appear in ListBox1 at start.
        IO.Directory.CreateDirectory(IO.Path.Combine(galleries, artist))
        IO.Directory.CreateDirectory(IO.Path.Combine(thumbnails, artist))
        For Each file In files
            Using picture As New Bitmap(40, 30)
                picture.Save(IO.Path.Combine(galleries, artist, file))
            End Using
        Next
    End Sub

    Private Sub Started()
        form = New Form1()
        form.Show()
    End Sub

    ' Selects the artist and presses Load.
    Private Sub Load(ByVal artist As String)
        ' SelectedItem only takes an artist already in ListBox1, and PerformClick raises Button6's
        ' Click synchronously, so the load is done when this returns.
        form.ListBox1.SelectedItem = artist
        form.Button6.PerformClick()
    End Sub

    Private Sub DoubleClick(ByVal list As ListView, ByVal submitid As String)
        list.SelectedItems.Clear()
        ' Only the named item stays selected, so the form's handler sees one selection; First
        ' throws if no item has that id.
        list.Items.Cast(Of ListViewItem)().First(Function(item) item.Text = submitid).Selected = True
        ' ListView offers no public way to raise DoubleClick, so the protected
        ' Control.OnDoubleClick is invoked through reflection.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Private Function Texts(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
    End Function

    <Fact>
    Public Sub StripTagsRemovesEachTagOnItsOwn()
        ' A form that is never shown is enough here, as StripTags works on the string alone.
        Assert.Equal("hi there", New Form1().StripTags("<b>hi</b> there"))
    End Sub

    <Fact>
    Public Sub StartGreetsTheUserShowsTheCountersAndListsTheArtistsOnDisk()
        Saved("bob")
        Started()
        Assert.Equal("Hello Alice", form.Label9.Text)
        Assert.NotNull(form.PictureBox6.Image)
        ' The counters read left to right are comments, journals, notifications, submissions and
        ' unread notes, from the messages summary of the key's user.
        Assert.Equal({"2", "0", "5", "0", "1"}, {form.Comments_count.Text, form.Journals_count.Text, form.Notifications_count.Text, form.Submissions_count.Text, form.unread_notes_count.Text})
        Assert.Equal({"bob"}, form.ListBox1.Items.Cast(Of String)().ToArray())
        ' No recursive search: starting must put no file directly into Galleries.
        Assert.Empty(IO.Directory.GetFiles(galleries))
    End Sub

    <Fact>
    Public Sub StartShowsWhyTheSiteOrTheAvatarFailedAndKeepsTheArtists()
        Saved("bob")
        ' An unknown key makes whoami answer 401, which gives exactly one box, and the artists on
        ' disk are still listed.
        Global.WeasylHome.My.MySettings.Default("XWeasylAPIKey") = "revoked"
        Started()
        Assert.Equal(1, boxes)
        Assert.Equal({"bob"}, form.ListBox1.Items.Cast(Of String)().ToArray())

        form.Dispose()
        Global.WeasylHome.My.MySettings.Default("XWeasylAPIKey") = "alice-0f3c9e21"
        ' Giving alice's avatar the colour none makes the avatar picture answer 500, a second box;
        ' the empty error list shows the form caught both failures.
        SiteChanges("""apikey"": ""alice-0f3c9e21"", ""color"": ""#d2691e""", """apikey"": ""alice-0f3c9e21"", ""color"": ""none""")
        Started()
        Assert.Equal(2, boxes)
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub TheMinuteTimerRefreshesTheCounters()
        Started()
        ' Changes comments from 2 to 0 and journals from 0 to 4, then Timer1 is shortened to 50 ms
        ' and messages are pumped until journals shows 4 or ten seconds pass.
        SiteChanges("""comments"": 2, ""journals"": 0, ""notifications"": 5", """comments"": 0, ""journals"": 4, ""notifications"": 5")
        form.Timer1.Interval = 50
        Dim until As Date = Now.AddSeconds(10)
        While form.Journals_count.Text <> "4" AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.Equal({"0", "4"}, {form.Comments_count.Text, form.Journals_count.Text})

        ' The key is revoked: each tick shows the error and the counters stay.
        SiteChanges("alice-0f3c9e21", "revoked")
        until = Now.AddSeconds(10)
        While boxes = 0 AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.NotEqual(0, boxes)
        Assert.Equal({"0", "4"}, {form.Comments_count.Text, form.Journals_count.Text})
    End Sub

    <Fact>
    Public Sub AddAnArtistOnceLowercasedWithBothFolders()
        Started()
        form.TextBox1.Text = "Bob"
        ' Adding Bob and then BOB must leave one entry, lowercased, with a folder under both
        ' Galleries and Thumbnails.
        form.Button2.PerformClick()
        form.TextBox1.Text = "BOB"
        form.Button2.PerformClick()
        Assert.Equal({"bob"}, form.ListBox1.Items.Cast(Of String)().ToArray())
        Assert.True(IO.Directory.Exists(IO.Path.Combine(galleries, "bob")))
        Assert.True(IO.Directory.Exists(IO.Path.Combine(thumbnails, "bob")))
    End Sub

    <Fact>
    Public Sub DeleteTheSelectedArtistWithTheirFolders()
        Saved("bob", "2002.jpg")
        IO.File.WriteAllText(IO.Path.Combine(thumbnails, "bob", "2002.jpg"), "")
        Started()
        ' With no artist selected, Button1 removes nothing from the list or the disk.
        form.Button1.PerformClick()
        Assert.Equal(1, form.ListBox1.Items.Count)
        Assert.True(IO.File.Exists(IO.Path.Combine(galleries, "bob", "2002.jpg")))

        form.ListBox1.SelectedItem = "bob"
        form.Button1.PerformClick()
        Assert.Empty(form.ListBox1.Items)
        Assert.False(IO.Directory.Exists(IO.Path.Combine(galleries, "bob")))
        Assert.False(IO.Directory.Exists(IO.Path.Combine(thumbnails, "bob")))
    End Sub

    <Fact>
    Public Sub LoadListsEveryPageOfVisualWorksAndSplitsThemBySavedOrNot()
        Saved("bob", "2002.jpg")
        Started()
        ' Pressing Load with no artist selected leaves ListView1 empty.
        form.Button6.PerformClick()
        Assert.Empty(form.ListView1.Items)

        Load("bob")
        Dim unsaved As String() = Texts(form.ListView1)
        ' Bob's unsaved works, 49 across all pages, go to ListView1; 2007 is left out as not
        ' visual, 2002 is listed in ListView2 since it is on disk, and its thumbnail is fetched.
        Assert.Equal(49, unsaved.Length)
        Assert.Contains("2053", unsaved)
        Assert.DoesNotContain("2007", unsaved)
        Assert.DoesNotContain("2002", unsaved)
        Assert.Equal({"2002"}, Texts(form.ListView2))
        Assert.True(IO.File.Exists(IO.Path.Combine(thumbnails, "bob", "2002.jpg")))
        ' Loading must leave no temptest folder behind in the gallery.
        Assert.False(IO.Directory.Exists(IO.Path.Combine(folder, "gallery", "temptest")))
    End Sub

    <Fact>
    Public Sub LoadShowsWhyAGalleryOrAThumbnailFailedAndStopsAtAPageThatFails()
        Saved("carl")
        Saved("carol", "3003.jpg")
        ' Two colours are set to none so that pictures the loads fetch fail; carl's load gives one
        ' box and carol's two more, and both lists end empty.
        SiteChanges("#191970", "none")
        SiteChanges("#ff8c00", "none")
        Started()
        Load("carl")
        Assert.Equal(1, boxes)
        Load("carol")
        Assert.Equal(3, boxes)
        Assert.Empty(form.ListView1.Items)
        Assert.Empty(form.ListView2.Items)

        ' Bob's second page is gone by the time that the first one is listed.
        Saved("bob")
        form.ListBox1.Items.Add("bob")
        AddHandler form.ListView1.Invalidated, Sub()
                                                   If form.ListView1.Items.Count > 0 Then SiteChanges("""submitid"": 2051,", """submitid"": 2151,")
                                                   Assert.InRange(form.ListView1.Items.Count, 0, 48)
                                               End Sub
        Load("bob")
        Assert.Equal(4, boxes)
        Assert.Equal(48, form.ListView1.Items.Count)
        Assert.False(IO.Directory.Exists(IO.Path.Combine(folder, "gallery", "temptest")))
    End Sub

    <Fact>
    Public Sub PreviewAWorkNotYetSaved()
        Saved("carol")
        Started()
        Load("carol")
        DoubleClick(form.ListView1, "3001")
        Assert.Equal(400, form.PictureBox4.Image.Width)
        Assert.Equal("Dawn over the hills", form.Label5.Text)
        Assert.Equal("Painted at dawn. More at https://example.org/carol", form.RichTextBox1.Text)
        Assert.Empty(IO.Directory.GetFiles(galleries, "*", IO.SearchOption.AllDirectories))

        ' The picture of 3001 fails, then 3003 is gone from the site: each shows the error.
        SiteChanges("#ff8c00", "none")
        DoubleClick(form.ListView1, "3001")
        SiteChanges("""submitid"": 3003,", """submitid"": 3093,")
        DoubleClick(form.ListView1, "3003")
        ' One box for the failed picture of 3001 and one for the 404 on 3003, while the title from
        ' the first preview stays.
        Assert.Equal(2, boxes)
        Assert.Equal("Dawn over the hills", form.Label5.Text)
    End Sub

    <Fact>
    Public Sub PreviewASavedWorkFromDisk()
        Saved("carol", "3003.jpg")
        Started()
        Load("carol")
        DoubleClick(form.ListView2, "3003")
        ' 40 is the width of the bitmap written by Saved, so the picture comes from disk while the
        ' title still comes from the site.
        Assert.Equal(40, form.PictureBox4.Image.Width)
        Assert.Equal("Night garden", form.Label5.Text)

        SiteChanges("""submitid"": 3003,", """submitid"": 3093,")
        DoubleClick(form.ListView2, "3003")
        ' The view of the renamed 3003 answers 404, which the form shows as a box.
        Assert.Equal(1, boxes)
    End Sub

    <Fact>
    Public Sub DownloadTheSelectedWorks()
        Saved("carol")
        Started()
        Load("carol")
        For Each item As ListViewItem In form.ListView1.Items
            item.Selected = True
        Next
        ' Button4 saves the full image and the thumbnail of each selected work and moves the works
        ' from ListView1 to ListView2.
        form.Button4.PerformClick()
        For Each file In {"3001.png", "3003.jpg"}
            Assert.True(IO.File.Exists(IO.Path.Combine(galleries, "carol", file)))
            Assert.True(IO.File.Exists(IO.Path.Combine(thumbnails, "carol", file)))
        Next
        ' Exactly two thumbnails: nothing beyond the two selected works is written.
        Assert.Equal(2, IO.Directory.GetFiles(IO.Path.Combine(thumbnails, "carol")).Length)
        Assert.Equal({"3001", "3003"}, Texts(form.ListView2))
        Assert.Empty(form.ListView1.Items)
    End Sub

    <Fact>
    Public Sub SaveOrDeleteAWorkThatTheSiteNoLongerHasShowsTheErrorAndGoesOn()
        Saved("carol", "3003.jpg")
        Started()
        Load("carol")
        SiteChanges("""submitid"": 3001,", """submitid"": 3091,")
        form.ListView1.Items(0).Selected = True
        form.Button4.PerformClick()
        Assert.Equal(1, boxes)
        ' Saving the renamed 3001 fails with one box, and ListView1 then lists 3091, the id that
        ' the site now gives.
        Assert.Equal({"3091"}, Texts(form.ListView1))

        SiteChanges("""submitid"": 3003,", """submitid"": 3093,")
        form.ListView2.Items(0).Selected = True
        ' Deleting the saved 3003 after the site lost it fails with a box, and the file stays on
        ' disk.
        form.Button5.PerformClick()
        Assert.Equal(2, boxes)
        Assert.True(IO.File.Exists(IO.Path.Combine(galleries, "carol", "3003.jpg")))
    End Sub

    <Fact>
    Public Sub DeleteTheSelectedSavedWorks()
        Saved("carol", "3001.png")
        Started()
        Load("carol")
        form.ListView2.Items(0).Selected = True
        ' Deleting a saved work removes both its image and its thumbnail and lists it again in
        ' ListView1 as unsaved.
        form.Button5.PerformClick()
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(galleries, "carol")))
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(thumbnails, "carol")))
        Assert.Equal({"3001", "3003"}, Texts(form.ListView1))
        Assert.Empty(form.ListView2.Items)
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBox()
        Started()
        form.Button3.PerformClick()
        ' Single throws unless exactly one AboutBox1 is open.
        Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1)().Single()
        Assert.True(about.Visible)
        ' Closed here, since Dispose disposes only the main form.
        about.Close()
    End Sub
End Class
