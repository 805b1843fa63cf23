<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ebookreader
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base-class disposal run even if disposing the contained
        ' components throws, so the window handle and the form's own resources are still
        ' released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the component container is only touched on
            ' an explicit Dispose. The Nothing check keeps Dispose from failing when the
            ' container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs for both values of disposing. Base Form disposal also disposes the
            ' child controls in the Controls collection, so they need no separate call here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
