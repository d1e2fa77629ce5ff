Option Strict Off
''' <summary>电话上报 (caller-ID box): mdlPublic only creates it with New and releases it; no device library is used.</summary>
Public Class mdlTel
End Class
