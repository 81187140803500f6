''' <summary>
''' A serializable value type, so any field left unset reads as zero or False.
''' </summary>
<Serializable()> Public Structure RetDiskSpaceFree
    Public DiskCapacity As Integer
    Public FreeSpace As Integer
    Public DiskError As Boolean
    Public DiskEmpty As Boolean
End Structure
