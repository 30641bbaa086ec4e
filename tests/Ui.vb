Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

' The tests share the one main window, so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window on one UI thread for all tests, as My.Application would, and
''' answers the message boxes it shows (their texts are kept in Messages).
''' </summary>
Friend Module Ui

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private mainForm As ZalmeTro.frmBestand

    ''' <summary>Texts of the message boxes shown since the last Clear.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>Answer given to the next message boxes (Yes for the question before Zukünftige Rentner).</summary>
    Friend Answer As DialogResult = DialogResult.Yes

    ''' <summary>Called with each non-message-box dialog (file, folder, SQL Server dialogs) the program opens.</summary>
    Friend DialogHandler As Func(Of Form, Boolean)

    Private Sub Loop_()
        Dim catcher As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler catcher.Tick, AddressOf answerDialogs
        catcher.Start()
        Do
            Dim a As Action = Nothing
            If work.TryTake(a, 20) Then a()
            Application.DoEvents()
        Loop
    End Sub

    Private Sub answerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name = "MessageBoxForm" Then
                Dim fld As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                SyncLock Messages
                    Messages.Add(CStr(fld.GetValue(f)))
                End SyncLock
                f.DialogResult = Answer
                f.Close()
            ElseIf f.Modal AndAlso DialogHandler IsNot Nothing Then
                If DialogHandler(f) Then DialogHandler = Nothing
            End If
        Next
    End Sub

    ''' <summary>Runs the function on the UI thread and gives its result (exceptions are passed on).</summary>
    Friend Function Eval(Of T)(f As Func(Of T)) As T
        If uiThread Is Nothing Then
            uiThread = New Thread(AddressOf Loop_) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim result As T
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             result = f()
                         Catch ex As Exception
                             err = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI thread did not answer")
        End Using
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
        Return result
    End Function

    Friend Sub Run(a As Action)
        Eval(Function()
                 a()
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' The main window as the program starts it (My.Forms' default instance), shown once; tests
    ''' begin behind the licence panel, so it is hidden here unless asked otherwise.
    ''' </summary>
    Friend Function Main(Optional hideLicence As Boolean = True) As ZalmeTro.frmBestand
        Run(Sub()
                If mainForm Is Nothing OrElse mainForm.IsDisposed Then
                    mainForm = ZalmeTro.My.MyProject.Forms.frmBestand
                    mainForm.Show()
                    Application.DoEvents()
                End If
                If hideLicence Then
                    Find(mainForm, "pnlLizenz").Visible = False
                    Find(mainForm, "pnlAnalyse").Enabled = True
                    mainForm.MenuStrip1.Visible = True
                End If
            End Sub)
        Return mainForm
    End Function

    ''' <summary>Finds a control of the form by name, also those the designer keeps in local variables.</summary>
    Friend Function Find(parent As Control, name As String) As Control
        For Each c As Control In parent.Controls
            If c.Name = name Then Return c
            Dim inner As Control = Find(c, name)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>A member of the form that the designer keeps private (WithEvents fields are properties).</summary>
    Friend Function Member(Of T)(owner As Object, name As String) As T
        Dim p As PropertyInfo = owner.GetType.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return CType(p.GetValue(owner), T)
    End Function

    ''' <summary>Clicks the named button of the main window.</summary>
    Friend Sub Click(name As String)
        Dim frm As ZalmeTro.frmBestand = Main(False)
        Run(Sub() CType(Find(frm, name), Button).PerformClick())
    End Sub

    Friend Sub ClearMessages()
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' A DialogHandler for Mono's file and folder dialogs (their form's owner is the dialog): enters the path as the
    ''' file name (FileDialog's name box) or as the folder (FolderBrowserDialog.SelectedPath) and presses its OK button.
    ''' </summary>
    Friend Function Waehle(pfad As String) As Func(Of Form, Boolean)
        Const priv As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Return Function(f As Form)
                   Dim dlg As Object = f.GetType.GetField("owner", priv)?.GetValue(f)
                   If TypeOf dlg Is FileDialog Then
                       CType(GetType(FileDialog).GetField("fileNameComboBox", priv).GetValue(dlg), ComboBox).Text = pfad
                       CType(GetType(FileDialog).GetField("openSaveButton", priv).GetValue(dlg), Button).PerformClick()
                   ElseIf TypeOf dlg Is FolderBrowserDialog Then
                       CType(dlg, FolderBrowserDialog).SelectedPath = pfad
                       CType(GetType(FolderBrowserDialog).GetField("okButton", priv).GetValue(dlg), Button).PerformClick()
                   Else
                       Return False
                   End If
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Runs the main window's start-screen setup again (buildStartScreen, as its load does), so that a licence flag a test
    ''' has set (exportfunktion, glob_SQLSERVER) or put back takes effect; the licence panel that the refused licence
    ''' shows again is hidden.
    ''' </summary>
    Friend Sub Startbild()
        Dim frm As ZalmeTro.frmBestand = Main()
        Run(Sub() frm.GetType.GetMethod("buildStartScreen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing))
        Main()
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as Windows Forms does (OnKeyUp, OnDragDrop, ...).</summary>
    Friend Sub Raise(control As Control, methode As String, e As EventArgs)
        control.GetType.GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Puts the settings back to those of a first start, also on disk (a test that closed the window saved its own), and
    ''' opens a new main window on them, as the program starts it (hideLicence as in <see cref="Main"/>).
    ''' </summary>
    Friend Sub ErsterStart(Optional hideLicence As Boolean = True)
        Dim frm As ZalmeTro.frmBestand = Main()
        ZalmeTro.My.Settings.Reset()
        Run(Sub() frm.Close())
        ZalmeTro.My.Settings.Reset()
        Main(hideLicence)
    End Sub

End Module
