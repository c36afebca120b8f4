' Declares part of the main form: a background worker, a Boolean flag, public references to other
' forms, and several integer and string fields.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports EZTSlogic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle this worker's events through Handles clauses.
    ''' </summary>
    Friend WithEvents BackgroundWorkerCardIn As System.ComponentModel.BackgroundWorker

    Private leMsgLoad As Boolean


    ''' <summary>
    ''' These are public, so code outside this form can read or replace the form instances, and each
    ''' is Nothing until it is assigned.
    ''' </summary>
    Public objPhraseAll As frmPhraseAll
    Public objEmployee As frmEmployee
    Public objItem As frmItem
    Public objSaleCode As frmSaleCode2
    Public objCusomer As frmCusomer
    Public objCardMain As frmCardMain
    Public objDailySale As frmDailySale
    Public objReserve As frmReserve
    Public objAnalysisMain As frmAnalysisMain
    Public objMarketingMain As frmMarketingMain
    Public objWellcome As frmWellcome
    Public objConver As frmConver2
    Public objMainInWork As frmMainInWork

    Private times1, min1 As Integer


    Private maili, mailcount As Integer
    Private mail_ERR As String


End Class
