''' <summary>
''' Keeps three groups of parallel lists: backup (b_), comment (zc_) and restore (r_). Each Update
''' routine inserts the current module-level b* or z* field values at one shared index, so position
''' i in every list of a group describes the same entry. Callers must set the fields and the index
''' before calling. The Clear routines empty a whole group at once.
''' </summary>
Module mdlArrayMgmt
    Public Sub UpdateBackupArrays()
        ' Every list in the group must get the same index, or later lookups by position pair
        ' values from different entries.
        b_arrAsset.Insert(bNewIndex, bAsset)
        b_arrDataLoc.Insert(bNewIndex, bDataLoc)
        b_arrMask.Insert(bNewIndex, bMask)
        b_arrRegLoc.Insert(bNewIndex, bRegLoc)
        b_arrNote.Insert(bNewIndex, bNote)
    End Sub
    Public Sub UpdateCommentArrays()
        ' Uses bNewIndex, not a separate index, so each comment entry sits at the same position as
        ' its backup entry.
        zc_arrAsset.Insert(bNewIndex, zAsset)
        zc_arrDataLoc.Insert(bNewIndex, zDataLoc)
        zc_arrAppendPath.Insert(bNewIndex, zAppendPath)
        zc_arrMask.Insert(bNewIndex, zMask)
        zc_arrRegLoc.Insert(bNewIndex, zRegLoc)
        zc_arrNote.Insert(bNewIndex, zNote)
        zc_arrCloudID.Insert(bNewIndex, zCloudID)
        zc_arrClassification.Insert(bNewIndex, zClassification)
    End Sub
    Public Sub UpdateRestoreArrays()
        ' The restore lists are filled from the z* fields, the same values the restore list
        ' parsers read.
        r_arrAsset.Insert(rNewIndex, zAsset)
        r_arrDataLoc.Insert(rNewIndex, zDataLoc)
        r_arrMask.Insert(rNewIndex, zMask)
        r_arrRegLoc.Insert(rNewIndex, zRegLoc)
        r_arrNote.Insert(rNewIndex, zNote)
    End Sub
    Public Sub ClearCommentArrays()
        ' Clears every comment list together so they stay the same length and stay aligned.
        zc_arrAsset.Clear()
        zc_arrDataLoc.Clear()
        zc_arrAppendPath.Clear()
        zc_arrMask.Clear()
        zc_arrRegLoc.Clear()
        zc_arrNote.Clear()
        zc_arrCloudID.Clear()
        zc_arrClassification.Clear()
    End Sub
    Public Sub ClearBackupArrays()
        b_arrAsset.Clear()
        b_arrDataLoc.Clear()
        b_arrMask.Clear()
        b_arrRegLoc.Clear()
        b_arrNote.Clear()
    End Sub
    Public Sub ClearRestoreArrays()
        r_arrAsset.Clear()
        r_arrDataLoc.Clear()
        r_arrMask.Clear()
        r_arrRegLoc.Clear()
        r_arrNote.Clear()
    End Sub
End Module
