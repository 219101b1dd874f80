' Rebuilds the main form's clip menus from recent clips and checks whether a window handle belongs
' to a set of forms or any form they own. Both menu handlers clear their links and refill them
' through AddRecentClipBarItems between BeginUpdate and EndUpdate. The popup also keeps a
' clear-clipboard button first.
Imports DevExpress.XtraBars

Namespace FastPaste.UI
Partial Public Class MainForm
    Inherits AbstractForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Private WithEvents ClipsContextBarSubItem As DevExpress.XtraBars.BarSubItem
    Private WithEvents ClearClipboardPasteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MyPastePopupMenu As DevExpress.XtraBars.PopupMenu

#Region " Private Methods"

    Private Function ContainsFormHandle(ByVal targetHandle As Int32, ByVal formList() As Form) As Boolean
        For Each openForm As Form In formList
            If CType(openForm.Handle, Int32) = targetHandle Then
                Return True
            End If
            ' Recurses into owned forms to any depth and stops at the first match; an empty list
            ' gives False.
            If openForm.OwnedForms.Length > 0 Then
                If ContainsFormHandle(targetHandle, openForm.OwnedForms) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Private Sub UpdateClipsContextMenu(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        With ClipsContextBarSubItem
            ' Bracketing the clear-and-refill means the submenu is redrawn once rather than per
            ' link.
            .BeginUpdate()
            Dim links As BarItemLinkCollection = ClipsContextBarSubItem.ItemLinks
            With links
                .Clear()
                ' The submenu stays greyed out unless AddRecentClipBarItems returns True.
                ClipsContextBarSubItem.Enabled = AddRecentClipBarItems(links)
            End With
            ClipsContextBarSubItem.EndUpdate()
        End With
    End Sub

    Private Sub UpdatePastePopupMenu(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        With MyPastePopupMenu
            .BeginUpdate()
            Dim links As BarItemLinkCollection = MyPastePopupMenu.ItemLinks
            With links
                .Clear()
                ' Adding the button first fixes it at index 0.
                .Add(ClearClipboardPasteBarButtonItem)
                AddRecentClipBarItems(links)

                Dim menuItem As BarItemLink = Nothing
                ' Index 1 is the first link after the button, so with Count 3 a separator is drawn
                ' above the first clip link; with only the button, none.
                If .Count > 1 Then
                    menuItem = .Item(1)
                End If

                If menuItem IsNot Nothing Then
                    menuItem.BeginGroup = True
                End If
            End With
            MyPastePopupMenu.EndUpdate()
        End With
    End Sub

#End Region
End Class

End Namespace
