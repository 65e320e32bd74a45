' Builds the control's XAML-defined interface when each instance is constructed.
Imports System.Windows.Controls

Partial Public Class FlowDocViewerUserControl1
    Sub New()

        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()

    End Sub

End Class
