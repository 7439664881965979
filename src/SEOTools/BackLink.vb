#Region "Namespaces"
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Drawing
#End Region

Namespace SEOTools

    Public Structure BackLink
        Dim LinkText, LinkURL, PageURL As String
    End Structure

End Namespace
