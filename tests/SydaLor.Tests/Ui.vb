Imports System.Reflection
Imports Xunit.Abstractions
Imports Xunit.Sdk

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("SydaLor.Tests.ByName", "SydaLor.Tests")>
<Assembly: TestCaseOrderer("SydaLor.Tests.ByName", "SydaLor.Tests")>

''' <summary>
''' Runs the test classes and their tests in name order: the tests share one SUR stand-in, and
''' erasing its records must come after the downloads.
''' </summary>
Public Class ByName
    Implements ITestCollectionOrderer, ITestCaseOrderer

    Public Function OrderTestCollections(ByVal collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) c.DisplayName)
    End Function

    Public Function OrderTestCases(Of T As ITestCase)(ByVal cases As IEnumerable(Of T)) As IEnumerable(Of T) Implements ITestCaseOrderer.OrderTestCases
        Return cases.OrderBy(Function(c) c.TestMethod.Method.Name)
    End Function
End Class

''' <summary>
''' Drives mainSUR as a user does: clicks, and answers to the dialogs and message boxes it opens.
''' </summary>
Module Ui

    ''' <summary>A main window as the program starts it, shown, so its Load has run.</summary>
    Function Started() As mainSUR
        Dim window As New mainSUR
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    ''' <summary>Connects through the Connect/Sync button.</summary>
    Function Connected() As mainSUR
        Dim window As mainSUR = Started()
        Click(window.ConSyncButton)
        Return window
    End Function

    ''' <summary>Raises a control's Click, as the user's click does.</summary>
    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>A private member of the window, read to check what the handlers left.</summary>
    Function Field(ByVal window As mainSUR, ByVal name As String) As Object
        Return GetType(mainSUR).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(window)
    End Function

    ''' <summary>
    ''' Runs click and answers the modal form of type T that it opens (Form for a message box or
    ''' a file dialog) with reply. Returns that form, or Nothing when none opened within 20 s.
    ''' </summary>
    Function Answer(Of T As Form)(ByVal click As Action, ByVal reply As Action(Of T)) As T
        Dim answered As T = Nothing
        Dim since As Date = Now
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf form Is T AndAlso form.Modal AndAlso form.Visible AndAlso answered Is Nothing Then
                        timer.Stop()
                        answered = DirectCast(form, T)
                        reply(answered)
                        Return
                    End If
                Next
                If (Now - since).TotalSeconds > 20 Then timer.Stop()
            End Sub
        timer.Start()
        click()
        timer.Stop()
        Return answered
    End Function

    ''' <summary>Clicks a label, enters a value in the dialog it opens and presses OK.</summary>
    Sub Edit(Of T As Form)(ByVal label As Control, ByVal enter As Action(Of T))
        Assert.NotNull(Answer(Of T)(Sub() Click(label),
                                    Sub(dialog)
                                        enter(dialog)
                                        dialog.AcceptButton.PerformClick()
                                    End Sub))
    End Sub

    ''' <summary>Presses the button of a message box or dialog that has the given text.</summary>
    Sub Press(ByVal form As Form, ByVal text As String)
        form.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>Runs click and presses a button of the message box it opens; returns the box's text.</summary>
    Function MessageFrom(ByVal click As Action, Optional ByVal button As String = "OK") As String
        Dim box As Form = Answer(Of Form)(click, Sub(b) Press(b, button))
        Assert.NotNull(box)
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

End Module

''' <summary>
''' Answers the folder and file dialogs of the File menu as a user does.
''' </summary>
Module FileDialogs

    ''' <summary>Sets the project folder through File > Set Project Folder.</summary>
    Sub ChooseFolder(ByVal window As mainSUR, ByVal folder As String)
        Directory.CreateDirectory(folder)
        Assert.NotNull(Answer(Of Form)(Sub() window.MenuItemSetFolder.PerformClick(),
            Sub(dialog)
                Dim browser As Object = dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                DirectCast(browser, FolderBrowserDialog).SelectedPath = folder
                Press(dialog, "OK")
            End Sub))
    End Sub

    ''' <summary>Runs click and types fileName into the file dialog it opens, then presses button.</summary>
    Sub ChooseFile(ByVal click As Action, ByVal fileName As String, ByVal button As String)
        Assert.NotNull(Answer(Of Form)(click,
            Sub(dialog)
                dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = fileName
                Press(dialog, button)
            End Sub))
    End Sub

    ''' <summary>A new empty folder for one test's files.</summary>
    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "sydalor-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
