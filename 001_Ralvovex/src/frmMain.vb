Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Office.Interop
Imports Redemption
Imports Ralvovex.rdm

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "properties"

    ''' <summary>
    ''' Long counters start at zero when the form is created.
    ''' </summary>
    Private flngCountSearched As Long 'number of Items processed
    Private flngCountFound As Long 'number that match criteria
    ''' <summary>
    ''' Goes with flngCountSearched, so the two are only comparable while both count the same run.
    ''' </summary>
    Private flngCountSearchedLast As Long 'used as remembered position during search
    Private flngCountItemsTotal As Long 'used as number of items to be processed when user defined a range to process
    ''' <summary>
    ''' Holds Date.MinValue until btnStart_Click assigns it, so an elapsed time computed before any
    ''' search has started is not meaningful.
    ''' </summary>
    Private fdtSearchStart As Date 'time the search commenced as recorded in btnStart_Click()
    Private frdmSession As RDOSession 'Redemption session, used repeatedly
    ''' <summary>
    ''' A single String rather than a collection, so every recorded path has to live inside this one
    ''' value. It is Nothing until the first file is recorded.
    ''' </summary>
    Private fstrPSTFilesCreatedThisSession As String '-- record the paths to PSTs created by code during this session, used for deciding whether or not to reload them


    ''' <summary>
    ''' This field, frdmFolderTarget and fstrFolderTargetLast together describe one destination.
    ''' Replace or clear them together, or a cached folder or path can point into a different store.
    ''' </summary>
    Private frdmStoreTarget As Redemption.RDOStore 'the store retrieved in btnStart_Click() and FolderExistsInTarget() for the destination file
    Private frdmFolderTarget As RDOFolder2 'the folder created in the destination file
    ''' <summary>
    ''' Only a path string, with no link to a store. A matching value does not show which store the
    ''' folder was created in.
    ''' </summary>
    Private fstrFolderTargetLast As String 'the path of the last target folder used, to avoid having to create and replicate the entire path every time

    ''' <summary>
    ''' Nothing until the first error is stored, so the first error never matches it.
    ''' </summary>
    Private fstrErrLast As String  'Last error message, so we don't show the same twice
#End Region

#Region "Designer"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

End Class
