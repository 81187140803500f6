''' <summary>
''' Serializable value carrying a disk's capacity and free space as Long fields, plus Boolean error
''' and empty flags.
''' </summary>
<Serializable()> Public Structure RetDiskSpaceFree
    Public DiskCapacity As Long
    Public FreeSpace As Long
    Public DiskError As Boolean
    Public DiskEmpty As Boolean
End Structure
