' Reopens modeless windows through one ShowModeless overload per form type, so a caller can keep a
' single variable per window and call the same name for any of them. Each overload checks whether
' the instance in the caller's variable has been disposed and, if so, replaces it with a freshly
' constructed form of the same type. It then shows that form without blocking. Because the
' parameter is ByRef, the replacement is written back into the caller's variable, which is the
' only state shared between caller and module. The disposal check must come before Show, so that
' Show always runs on a usable instance.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace AlroVik
''' <summary>
''' As a Module, its members are shared and callable without qualification from code in the AlroVik
''' namespace, so a form can simply call ShowModeless with its form variable.
''' </summary>
Public Module VBto_Converter_2 'Public Globals

    ''' <summary>
    ''' ByRef lets the new instance replace the caller's reference. With ByVal the caller would keep
    ''' the disposed form, and every later call would build yet another window.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmMain)
        ' A form closed after Show is disposed by Windows Forms, and calling Show on it raises
        ' ObjectDisposedException, so a closed window is recreated here instead. The variable must
        ' already hold an instance, because IsDisposed is read on it directly.
        If pForm.IsDisposed = True Then
            ' The new form starts from its constructor, so anything entered or changed in the
            ' closed window does not carry over.
            pForm = New frmMain
        End If
        ' Show returns at once. On a form that is still open it keeps the same window rather than
        ' opening a second one.
        pForm.Show()
    End Sub
    ''' <summary>
    ''' The overload is picked at compile time from the argument's declared type, so the variable
    ''' must be typed as this form class for this version to run.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As Form1)
        If pForm.IsDisposed = True Then
            pForm = New Form1
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As Form2)
        If pForm.IsDisposed = True Then
            pForm = New Form2
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As Form3)
        If pForm.IsDisposed = True Then
            pForm = New Form3
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestCommonDialog)
        If pForm.IsDisposed = True Then
            pForm = New frmTestCommonDialog
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestVisible)
        If pForm.IsDisposed = True Then
            pForm = New frmTestVisible
        End If
        pForm.Show()
    End Sub
    ''' <summary>
    ''' As in every overload here, opening, closing and reopening gives two distinct objects; code
    ''' holding the old reference elsewhere still sees the disposed one.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmTestFormProperty)
        If pForm.IsDisposed = True Then
            pForm = New frmTestFormProperty
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestEvents)
        If pForm.IsDisposed = True Then
            pForm = New frmTestEvents
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestListBox)
        If pForm.IsDisposed = True Then
            pForm = New frmTestListBox
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestMsgBox)
        If pForm.IsDisposed = True Then
            pForm = New frmTestMsgBox
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestString)
        If pForm.IsDisposed = True Then
            pForm = New frmTestString
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestDoWhile)
        If pForm.IsDisposed = True Then
            pForm = New frmTestDoWhile
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestSelect)
        If pForm.IsDisposed = True Then
            pForm = New frmTestSelect
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestMath)
        If pForm.IsDisposed = True Then
            pForm = New frmTestMath
        End If
        pForm.Show()
    End Sub
    ''' <summary>
    ''' Repeated calls while this window stays open construct nothing; only the first call after a
    ''' close creates a new instance.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmTestTimer)
        If pForm.IsDisposed = True Then
            pForm = New frmTestTimer
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestLen)
        If pForm.IsDisposed = True Then
            pForm = New frmTestLen
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestArray)
        If pForm.IsDisposed = True Then
            pForm = New frmTestArray
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestMisc)
        If pForm.IsDisposed = True Then
            pForm = New frmTestMisc
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestGDI)
        If pForm.IsDisposed = True Then
            pForm = New frmTestGDI
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestCursor)
        If pForm.IsDisposed = True Then
            pForm = New frmTestCursor
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestTypeCast)
        If pForm.IsDisposed = True Then
            pForm = New frmTestTypeCast
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestLike)
        If pForm.IsDisposed = True Then
            pForm = New frmTestLike
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestExpression)
        If pForm.IsDisposed = True Then
            pForm = New frmTestExpression
        End If
        pForm.Show()
    End Sub
    ''' <summary>
    ''' The argument is read and may be reassigned, so it must be a variable or field rather than an
    ''' expression such as a function result, which could not receive the new form.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmTestModuleClass)
        If pForm.IsDisposed = True Then
            pForm = New frmTestModuleClass
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestReDim)
        If pForm.IsDisposed = True Then
            pForm = New frmTestReDim
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestOnError)
        If pForm.IsDisposed = True Then
            pForm = New frmTestOnError
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestListView)
        If pForm.IsDisposed = True Then
            pForm = New frmTestListView
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestControlArrays)
        If pForm.IsDisposed = True Then
            pForm = New frmTestControlArrays
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestAutoDim)
        If pForm.IsDisposed = True Then
            pForm = New frmTestAutoDim
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestInputBox)
        If pForm.IsDisposed = True Then
            pForm = New frmTestInputBox
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestPropertyGetLet)
        If pForm.IsDisposed = True Then
            pForm = New frmTestPropertyGetLet
        End If
        pForm.Show()
    End Sub
    ''' <summary>
    ''' The check tests only disposal. A form that is hidden but not disposed is shown again with
    ''' its current state intact.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmTestPrinter)
        If pForm.IsDisposed = True Then
            pForm = New frmTestPrinter
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestTabStrip)
        If pForm.IsDisposed = True Then
            pForm = New frmTestTabStrip
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestNamedArgs)
        If pForm.IsDisposed = True Then
            pForm = New frmTestNamedArgs
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestFontProperty)
        If pForm.IsDisposed = True Then
            pForm = New frmTestFontProperty
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestPaint)
        If pForm.IsDisposed = True Then
            pForm = New frmTestPaint
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestStatusBar)
        If pForm.IsDisposed = True Then
            pForm = New frmTestStatusBar
        End If
        pForm.Show()
    End Sub
    ''' <summary>
    ''' A disposed form is never reused, so its earlier size and position are not carried into the
    ''' replacement.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmTestTreeView)
        If pForm.IsDisposed = True Then
            pForm = New frmTestTreeView
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestDeclare)
        If pForm.IsDisposed = True Then
            pForm = New frmTestDeclare
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestExtConsts)
        If pForm.IsDisposed = True Then
            pForm = New frmTestExtConsts
        End If
        pForm.Show()
    End Sub
    Public Sub ShowModeless(ByRef pForm As frmTestDate)
        If pForm.IsDisposed = True Then
            pForm = New frmTestDate
        End If
        pForm.Show()
    End Sub
    ''' <summary>
    ''' After this returns, the argument variable refers to the instance now on screen, so the
    ''' caller can use it to reach that window.
    ''' </summary>
    Public Sub ShowModeless(ByRef pForm As frmTestFileSystemObject)
        If pForm.IsDisposed = True Then
            pForm = New frmTestFileSystemObject
        End If
        pForm.Show()
    End Sub

End Module
End Namespace
