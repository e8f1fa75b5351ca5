' Declares a custom attribute for assemblies or classes that carries one public string field.
Imports AutoFile
Namespace Global.RustemSoft.Skater
<System.AttributeUsage(System.AttributeTargets.Assembly Or System.AttributeTargets.Class)> Public Class Skater_NET_Obfuscator
    Inherits Attribute
    Public mc As String
End Class
End Namespace
