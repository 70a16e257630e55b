Imports System.IO
Imports System.Reflection
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What CynoDor's tests share: a data folder of their own, the main window as the program makes
''' it, and the answers to the dialogs that the program opens (message boxes and file dialogs
''' are answered from a timer while they are shown, as a user would).
''' </summary>
Friend Module Ambiente

    Friend ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "CynoDor.Tests")

    ''' <summary>Texts of the message boxes shown since the last Prepara.</summary>
    Friend ReadOnly Messaggi As New List(Of String)
    ''' <summary>Answers to the next message boxes (OK when none is left).</summary>
    Friend ReadOnly Risposte As New Queue(Of MsgBoxResult)
    ''' <summary>Files to give the next open or save dialogs (Cancel when none is left).</summary>
    Friend ReadOnly FileScelti As New Queue(Of String)

    Private WithEvents Orologio As Windows.Forms.Timer

    ''' <summary>
    ''' A clean data folder, no booklet, the full program behind its expiry check (Logato = 1),
    ''' and no answers pending.
    ''' </summary>
    Friend Sub Prepara()
        If Directory.Exists(Cartella) Then Directory.Delete(Cartella, True)
        CartellaOK_Geo = Cartella
        Environment.SetEnvironmentVariable("OK_GEO_CARTELLA", Cartella)
        Environment.SetEnvironmentVariable("OK_GEO_OSPITE_CHIUDI", "1")
        CreaCartellaOK_Geo()
        Logato = 1
        ContinuaSiNo = 0
        NomeLibretto = ""
        LibrettoSplit = New SezioniLibretto
        Messaggi.Clear() : Risposte.Clear() : FileScelti.Clear()
        If Orologio Is Nothing Then
            Orologio = New Windows.Forms.Timer With {.Interval = 200}
            Orologio.Start()
        End If
    End Sub

    ''' <summary>The main window shown on the booklet given (written as provviso.txt).</summary>
    Friend Function Principale(Optional Testo As String = Nothing) As Form1
        If Testo IsNot Nothing Then File.WriteAllText(Path.Combine(Cartella, "provviso.txt"), Testo)
        Dim f As Form1 = Global.CynoDor.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Closes the main window and Form10 (which keeps its work) without their closing routines,
    ''' and forgets them.
    ''' </summary>
    Friend Sub Chiudi()
        Global.CynoDor.My.MyProject.Forms.Form1 = Nothing
        Global.CynoDor.My.MyProject.Forms.Form10 = Nothing
    End Sub

    ''' <summary>Starts what opens dialog T, and acts in the dialog as a user would once it shows.</summary>
    Friend Sub ConDialogo(Of T As Form)(Avvio As Action, Azione As Action(Of T))
        Dim Fatto As Boolean = False
        Dim Guardia As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Guardia.Tick, Sub()
                                     ' A message box still open comes from the dialog's Load: the dialog is not ready.
                                     Dim Dialogo As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(d) d.Visible)
                                     If Dialogo Is Nothing OrElse Application.OpenForms.Cast(Of Form).Any(Function(m) m.GetType().Name = "MessageBoxForm") Then Return
                                     Guardia.Stop()
                                     Azione(Dialogo)
                                     ' A dialog still open here has refused its job: the test goes on to fail.
                                     If Dialogo.Visible Then Dialogo.Close()
                                     Fatto = True
                                 End Sub
        Guardia.Start()
        Avvio()
        Guardia.Dispose()
        Assert.True(Fatto)
    End Sub

    ''' <summary>
    ''' Waits up to ten seconds for a file that a stand-in writes into temp (which Mono, with
    ''' MONO_IOMAP, may place in TEMP) and gives its text.
    ''' </summary>
    Friend Function Attendi(NomeFile As String) As String
        For i As Integer = 1 To 100
            For Each Trovato As String In Directory.GetFiles(Cartella, NomeFile, SearchOption.AllDirectories)
                ' The stand-in makes the file before it writes into it.
                If File.ReadAllText(Trovato) <> "" Then Return File.ReadAllText(Trovato)
            Next
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Next
        Return ""
    End Function

    Private Sub Orologio_Tick(sender As Object, e As EventArgs) Handles Orologio.Tick
        For Each Finestra As Form In Application.OpenForms.Cast(Of Form).ToArray()
            Dim Tipo As String = Finestra.GetType().Name
            If Tipo = "MessageBoxForm" Then
                Messaggi.Add(CStr(Finestra.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Finestra)))
                Finestra.DialogResult = If(Risposte.Count > 0, CType(Risposte.Dequeue(), DialogResult), DialogResult.OK)
            ElseIf Tipo = "DialogForm" Then
                Rispondi(Finestra)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Types the next chosen file into Mono's file dialog and confirms, or cancels. A folder
    ''' dialog, which has no name field, is confirmed on the folder that its SelectedPath gave it.
    ''' </summary>
    Private Sub Rispondi(Finestra As Form)
        Dim Controlli As Control() = Tutti(Finestra).ToArray()
        Dim Campo As ComboBox = Controlli.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
        Dim Conferma As Button = Controlli.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save" OrElse (Campo Is Nothing AndAlso b.Text = "OK"))
        If FileScelti.Count > 0 AndAlso Conferma IsNot Nothing Then
            Dim Scelto As String = FileScelti.Dequeue()
            If Campo IsNot Nothing Then Campo.Text = Scelto
            Conferma.PerformClick()
        Else
            Finestra.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Function Tutti(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Tutti(x)))
    End Function
End Module
