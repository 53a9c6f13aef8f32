Imports System.Globalization
Imports System.Text.RegularExpressions
Partial Class WindowsForm1_f

    ''' <summary>
    ''' Filled by Main with every command-line argument except the executable path. It starts empty
    ''' and grows by one slot per argument.
    ''' </summary>
    Public Shared ALL_ARGUMENTS_APPLICATIONS As String() = {}
    Public read_versionfile As String
    ''' <summary>
    ''' Holds the update description text that update downloads. It is only filled when the server
    ''' reports a newer version.
    ''' </summary>
    Public read_discreption As String
    ''' <summary>
    ''' Holds the DialogResult name of the update prompt as text, such as "Yes" or "No". update
    ''' compares it with "Yes".
    ''' </summary>
    Public check_confirm_update As String

    Public Sub New()
        Me.InitializeComponent()
    End Sub

#Region "Main"
    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread. Main is the entry point
    ''' that sets up the form.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Dim bPrevInstance As Boolean
        ' The running process sees itself in this list. So the first match with this name only
        ' sets the flag, and a second match means another copy is running, and this process then
        ' kills itself.
        For Each MyProcess As Process In Process.GetProcesses()
            If MyProcess.ProcessName = "FRtoTN" Then
                If bPrevInstance Then
                    Process.GetCurrentProcess.Kill()
                Else
                    bPrevInstance = True
                End If
            End If
        Next
        ' A missing Version value under the .NET 3.5 setup key makes GetValue return Nothing. In
        ' that case the user is told, the download page is opened and End stops the program before
        ' any form is created.
        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", "Version", Nothing) Is Nothing Then
            MessageBox.Show("The .Net Framework 3.5 was not found. FRtoTN can't start without it. Please install the .Net Framework 3.5 and try again.", "FRtoTN Traductor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Process.Start("http://www.microsoft.com/downloads/details.aspx?FamilyId=333325FD-AE52-4E35-B531-508D977D32A6&displaylang=fr")
            End
        End If
        ' Resource lookups use the invariant culture, whatever the culture of the machine.
        My.Resources.Resources.Culture = CultureInfo.InvariantCulture
        Application.SetCompatibleTextRenderingDefault(False)
        For Each CurrentArg As String In Environment.GetCommandLineArgs
            If Not CurrentArg = Application.ExecutablePath Then
                ' ReDim Preserve grows the array by exactly one element. For example, length 0
                ' becomes 1 and the argument goes into index 0; with two arguments the final
                ' length is 2.
                ReDim Preserve ALL_ARGUMENTS_APPLICATIONS(ALL_ARGUMENTS_APPLICATIONS.Length)
                ALL_ARGUMENTS_APPLICATIONS(ALL_ARGUMENTS_APPLICATIONS.Length - 1) = CurrentArg
            End If
        Next
        Application.Run(New WindowsForm1_f)
    End Sub
#End Region

    ''' <summary>
    ''' Copies the input box into the output box, then rewrites it in place with a fixed, ordered
    ''' list of substitutions. Each step works on the result of the step before. String.Replace is
    ''' case-sensitive and matches anywhere, including inside longer words. The Regex calls with \b
    ''' match only whole words.
    ''' </summary>
    Public Sub traduction(sender As Object, e As EventArgs) Handles button2.Click
        Try
            richTextBox2.Text = richTextBox1.Text
            richTextBox2.Text = richTextBox2.Text.Replace("Barcelone", "Barchalouna")
            ' "j'aime" must run before "aime". Otherwise "j'aime" would become "j'inhib" and the
            ' two-word form would never match.
            richTextBox2.Text = richTextBox2.Text.Replace("j'aime", "ana inhib")
            richTextBox2.Text = richTextBox2.Text.Replace("aime", "inhib")
            richTextBox2.Text = richTextBox2.Text.Replace("maman", "mama")
            richTextBox2.Text = richTextBox2.Text.Replace("caca", "5arya")
            richTextBox2.Text = richTextBox2.Text.Replace("pipi", "####")
            richTextBox2.Text = richTextBox2.Text.Replace("Salut", "3aslama")
            richTextBox2.Text = richTextBox2.Text.Replace("salut", "3aslama")
            richTextBox2.Text = richTextBox2.Text.Replace("Bonjour", "sbah il 5ir")
            richTextBox2.Text = richTextBox2.Text.Replace("bonjour", "sbah il 5ir")
            ' Both cases are listed because Replace is case-sensitive. For example, "Je veux"
            ' becomes "ana inheb".
            richTextBox2.Text = richTextBox2.Text.Replace("je", "ana")
            richTextBox2.Text = richTextBox2.Text.Replace("Je", "ana")
            richTextBox2.Text = richTextBox2.Text.Replace("veux", "inheb")
            richTextBox2.Text = richTextBox2.Text.Replace("lever du soleil", "chourouk")
            ' Word-boundary patterns drop the articles as whole words only. Words such as "lune"
            ' keep their letters, but the surrounding spaces stay. For example, "un chat" becomes
            ' " chat".
            richTextBox2.Text = Regex.Replace(richTextBox2.Text, "\bune\b", "")
            richTextBox2.Text = Regex.Replace(richTextBox2.Text, "\bun\b", "")
            richTextBox2.Text = Regex.Replace(richTextBox2.Text, "\bdes\b", "")
            richTextBox2.Text = Regex.Replace(richTextBox2.Text, "\bdu\b", "")
            ' The "comment ..." phrases come before the lone forms further down. If "çava" ran
            ' first, "comment çava" would become "comment labas" and this phrase would no longer
            ' match.
            richTextBox2.Text = richTextBox2.Text.Replace("comment çava", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("comment sava", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("comment çv", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("comment cava", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("comment cv", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("vous", "inti")
            ' A plain Replace of "tu" would also change words such as "tuer". The boundary pattern
            ' limits it to the standalone pronoun.
            richTextBox2.Text = Regex.Replace(richTextBox2.Text, "\btu\b", "inti")
            richTextBox2.Text = richTextBox2.Text.Replace("çava", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("sava", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("çv", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("cava", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("cv", "labas")
            richTextBox2.Text = richTextBox2.Text.Replace("ok", "mrigil")
            richTextBox2.Text = richTextBox2.Text.Replace("police", "boulicci")
            richTextBox2.Text = richTextBox2.Text.Replace("flic", "boulicci")
            richTextBox2.Text = richTextBox2.Text.Replace("univércité", "jém3a")
            richTextBox2.Text = richTextBox2.Text.Replace("larme", "darm3a")
            richTextBox2.Text = richTextBox2.Text.Replace("fantôme", "chaba7")
            richTextBox2.Text = richTextBox2.Text.Replace("fragile", "kas7a")
            richTextBox2.Text = richTextBox2.Text.Replace("fusil", "mok7la")
            richTextBox2.Text = richTextBox2.Text.Replace("américain", "amérikani")
            richTextBox2.Text = richTextBox2.Text.Replace("français", "franssawi")
            richTextBox2.Text = richTextBox2.Text.Replace("tunisien", "tounsi")
            richTextBox2.Text = richTextBox2.Text.Replace("page", "warka")
            richTextBox2.Text = richTextBox2.Text.Replace("pelluche", "debdoub")
            richTextBox2.Text = richTextBox2.Text.Replace("caffé", "kahwa")
            richTextBox2.Text = richTextBox2.Text.Replace("allez", "machi")
            richTextBox2.Text = richTextBox2.Text.Replace("nid", "3éch")
            richTextBox2.Text = richTextBox2.Text.Replace("pourquoi", "3léh")
            richTextBox2.Text = richTextBox2.Text.Replace("promesse", "wa3d")
            richTextBox2.Text = richTextBox2.Text.Replace("propriétaire", "malék")
            richTextBox2.Text = richTextBox2.Text.Replace("poubelle", "zebla")
            ' "politesse" must precede "polit", which would otherwise turn it into "motrobiesse".
            richTextBox2.Text = richTextBox2.Text.Replace("politesse", "torbya")
            richTextBox2.Text = richTextBox2.Text.Replace("plaisantin", "fedlèkji")
            richTextBox2.Text = richTextBox2.Text.Replace("plaisante", "infedlèk")
            richTextBox2.Text = richTextBox2.Text.Replace("polit", "motrobi")
            richTextBox2.Text = richTextBox2.Text.Replace("soit", "koun")
            richTextBox2.Text = richTextBox2.Text.Replace("est-ce que", "ya5i")
            richTextBox2.Text = richTextBox2.Text.Replace("t'est", "inti")
            richTextBox2.Text = richTextBox2.Text.Replace("moi", "ena")
            ' "et" is matched as a whole word, so "fête" or "cet" keep their letters.
            richTextBox2.Text = Regex.Replace(richTextBox2.Text, "\bet\b", "w")
            richTextBox2.Text = richTextBox2.Text.Replace("toi", "inti")
            richTextBox2.Text = richTextBox2.Text.Replace("lui", "howa")
            richTextBox2.Text = richTextBox2.Text.Replace("nous sommes", "nahna")
            ' The "piment ..." phrases run before the lone colour words. Otherwise "piment vert"
            ' would first become "piment a5dher" and never reach its own entry.
            richTextBox2.Text = richTextBox2.Text.Replace("piment rouge", "felfel a7mer")
            richTextBox2.Text = richTextBox2.Text.Replace("piment vert", "felfel a5dher")
            richTextBox2.Text = richTextBox2.Text.Replace("piment noir", "felfel akhil")
            richTextBox2.Text = richTextBox2.Text.Replace("tomate", "tmatim")
            richTextBox2.Text = richTextBox2.Text.Replace("fromage", "jbin")
            richTextBox2.Text = richTextBox2.Text.Replace("beurre", "zibda")
            richTextBox2.Text = richTextBox2.Text.Replace("patate", "batata")
            richTextBox2.Text = richTextBox2.Text.Replace("blanc", "abyidh")
            richTextBox2.Text = richTextBox2.Text.Replace("vert", "a5dher")
            richTextBox2.Text = richTextBox2.Text.Replace("rouge", "a7mer")
            richTextBox2.Text = richTextBox2.Text.Replace("bleu", "azrek")
            richTextBox2.Text = richTextBox2.Text.Replace("violet", "move")
            ' "claire" is handled before "clair" so that the trailing "e" is not left behind as
            ' "fatahe".
            richTextBox2.Text = richTextBox2.Text.Replace("claire", "fatah")
            richTextBox2.Text = richTextBox2.Text.Replace("clair", "fatah")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FRtoTN", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears both the input box and the output box.
    ''' </summary>
    Public Sub erase_all(sender As Object, e As EventArgs) Handles button1.Click
        Try
            richTextBox1.Text = ""
            richTextBox2.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FRtoTN", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks for updates using files fetched with the aria2c command-line downloader. The server
    ''' base comes from the UpdateServer key in the application settings, and each file is saved to
    ''' the startup folder.
    ''' </summary>
    Public Sub update(sender As Object, e As EventArgs) Handles button3.Click
        Try
            ' Without a connection, only the message in the Else branch is shown.
            If VelerSoftware_GeneralPlugin_Connecter_Internet.IsConnected() Then
                ' The True argument makes Shell wait until aria2c exits, so version.txt exists
                ' before the next line reads it.
                Shell("aria2c -d """ & Application.StartupPath & """ " & ConfigurationManager.AppSettings("UpdateServer") & "/FRtoTN_Traductor/version.txt", AppWinStyle.Hide, True)
                read_versionfile = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/version.txt", System.Text.Encoding.Default)
                ' The file is deleted right after reading, so later checks download a fresh copy.
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "/version.txt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                If My.Application.Info.Version < New Version(read_versionfile.Trim()) Then
                    Shell("aria2c -d """ & Application.StartupPath & """ " & ConfigurationManager.AppSettings("UpdateServer") & "/FRtoTN_Traductor/updateDiscreption.txt", AppWinStyle.Hide, True)
                    read_discreption = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/updateDiscreption.txt", System.Text.Encoding.Default)
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & "/updateDiscreption.txt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    ' The prompt shows the raw version text and the description. The chosen button
                    ' is stored as its enum name.
                    check_confirm_update = MessageBox.Show("Une nouvelle version disponible peut être installer" & Environment.NewLine & Environment.NewLine & "Version : " & read_versionfile & Environment.NewLine & "Description: " & read_discreption & Environment.NewLine & Environment.NewLine & "Voulez_vous l'installer ?", "FRtoTN Traductor", MessageBoxButtons.YesNo, MessageBoxIcon.Information).ToString
                    If check_confirm_update = "Yes" Then
                        ' Update.exe is downloaded into the startup folder and Shell waits for it
                        ' to finish. Then the application is asked to close and Updater.exe is
                        ' started from the same folder.
                        Shell("aria2c -d """ & Application.StartupPath & """ " & ConfigurationManager.AppSettings("UpdateServer") & "/FRtoTN_Traductor/Update.exe", AppWinStyle.Hide, True)
                        Application.Exit()
                        Process.Start(Application.StartupPath & "/Updater.exe")
                    End If
                Else
                    ' This runs when the installed version is equal to or newer than the server's.
                    MessageBox.Show("Vous avez la derrnière version du logiciel" & Environment.NewLine & "Version : " & read_versionfile, "FRtoTN Traductor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                MessageBox.Show("Please connect to the internet then retry again", "FRtoTN Traductor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FRtoTN", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
