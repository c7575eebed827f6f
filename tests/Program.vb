Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' Starts frmMain as the program does, drives it as a user would, and dismisses the message boxes
' that it shows, keeping their texts.
Friend Module Program

    Friend ReadOnly Messages As New List(Of String)

    Function OpenMain(Optional ByVal sFolder As String = Nothing) As frmMain
        Environment.CurrentDirectory = If(sFolder, AppDomain.CurrentDomain.BaseDirectory)
        Dim tmrWatch As Timer = WatchMessages()
        Dim frmForm As New frmMain
        AddHandler frmForm.FormClosed, Sub() tmrWatch.Dispose()
        frmForm.Show()
        Application.DoEvents()
        Return frmForm
    End Function

    ' Message boxes are modal: the timer ticks inside their own message loop.
    Function WatchMessages() As Timer
        Messages.Clear()
        Dim tmrWatch As New Timer With {.Interval = 50}
        AddHandler tmrWatch.Tick, Sub()
                                      For Each frmOpen As Form In New ArrayList(Application.OpenForms)
                                          If frmOpen.GetType().Name = "MessageBoxForm" Then
                                              Messages.Add(CStr(frmOpen.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmOpen)))
                                              frmOpen.Close()
                                          End If
                                      Next
                                  End Sub
        tmrWatch.Start()
        Return tmrWatch
    End Function

    Sub Click(ByVal frmForm As frmMain, ByVal sButton As String)
        CType(frmForm.objWizard.TrailerPanel.Controls.Find(sButton, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ' Shows the list's page, as a user reaches it, and adds the item of that text to its selection.
    Sub Choose(ByVal lvwList As ListView, ByVal sText As String)
        CType(lvwList.Parent.Parent.Parent, Crownwood.DotNetMagic.Controls.WizardPage).Selected = True
        Application.DoEvents()
        lvwList.Items.Cast(Of ListViewItem).First(Function(objItem) objItem.Text = sText).Selected = True
        Application.DoEvents()
    End Sub

    Function Texts(ByVal lvwList As ListView) As String()
        Return lvwList.Items.Cast(Of ListViewItem).Select(Function(objItem) objItem.Text).ToArray()
    End Function

    Function SelectedTexts(ByVal lvwList As ListView) As String()
        Return lvwList.Items.Cast(Of ListViewItem).Where(Function(objItem) objItem.Selected).Select(Function(objItem) objItem.Text).ToArray()
    End Function

    ' The first column of the details grid.
    Function Labels(ByVal frmForm As frmMain) As String()
        Return Enumerable.Range(0, frmForm.grdDetails.Rows.Count).Select(Function(iRow) CStr(frmForm.grdDetails(iRow, 0))).ToArray()
    End Function

    ' A copy of DRARIFEN.mdb, changed by the SQL, alone in a new folder.
    Function ChangedDatabase(ByVal sSQL As String) As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(sFolder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DRARIFEN.mdb"), Path.Combine(sFolder, "DRARIFEN.mdb"))
        Using objConnection As New SqliteConnection("Data Source=" & Path.Combine(sFolder, "DRARIFEN.mdb"))
            objConnection.Open()
            Using objCommand As New SqliteCommand(sSQL, objConnection)
                objCommand.ExecuteNonQuery()
            End Using
        End Using
        Return sFolder
    End Function

    ' An open connection of the program's own OLE DB type, as frmMain_Load makes it.
    Function Connect(ByVal sFile As String) As Object
        Dim objConnection As Object = Activator.CreateInstance(GetType(frmMain).Assembly.GetType("System.Data.OleDb.OleDbConnection"), _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sFile & ";User ID=Admin;")
        objConnection.Open()
        Return objConnection
    End Function

End Module
