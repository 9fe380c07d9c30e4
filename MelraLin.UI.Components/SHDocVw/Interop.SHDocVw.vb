' Declares the handler type for the web browser's NewWindow3 COM event, tagged so the runtime
' treats it as equivalent to the type of the same name and scope.
Imports MelraLin.UI.Components
Namespace Global.SHDocVw
    ''' <summary>
    ''' ppDisp and Cancel are passed both in and out, so a handler can return a browser object for
    ''' the new window or set Cancel to stop it; both URLs are marshalled as BSTR strings.
    ''' </summary>
    <System.Runtime.InteropServices.TypeIdentifier("eab22ac0-30c1-11cf-a7eb-0000c05bae0b", "SHDocVw.DWebBrowserEvents2_NewWindow3EventHandler")> _
    Public Delegate Sub DWebBrowserEvents2_NewWindow3EventHandler(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByRef ppDisp As Object, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()> ByRef Cancel As Boolean, <System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrUrlContext As String, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrUrl As String)
End Namespace
