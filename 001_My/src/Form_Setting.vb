' Defines the settings window as a partial form class: its check boxes, radio buttons, combo
' boxes, text boxes, labels, buttons and grouping panels are declared as fields, and the
' constructor builds them by calling InitializeComponent. The fields are only populated once that
' call has run. Dispose first releases the components container and then always hands off to the
' base form's cleanup, so teardown runs in that order.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.ComboBox

Partial Public Class Form_Setting
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields receive their events, and
    ''' assigning a new control to a field moves those handlers to it. Friend access lets other code
    ''' in the same assembly read and change these controls directly.
    ''' </summary>
    Friend WithEvents DialogAlarmCheck As Ux_Check
    Friend WithEvents WaitFlagCheck As Ux_Check
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents AlarmWindowHideSecond As System.Windows.Forms.ComboBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents MemoReceiveHideSecond As System.Windows.Forms.ComboBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents WaitFlagMinute As System.Windows.Forms.ComboBox
    Friend WithEvents MemoReceiveTypeRadio2 As Ux_Radio
    Friend WithEvents MemoReceiveTypeRadio1 As Ux_Radio
    ''' <summary>
    ''' Panels are declared alongside the controls, but nothing here shows which control sits in
    ''' which panel.
    ''' </summary>
    Friend WithEvents Panel_A03 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents DialogEndProcessCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MyNickNameText As System.Windows.Forms.TextBox
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PrivateGroupNicknameViewCheck As Ux_Check
    Friend WithEvents CompanyGroupNicknameViewCheck As Ux_Check
    Friend WithEvents Panel_A04 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel_A05 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Button_05 As System.Windows.Forms.Button
    Friend WithEvents Button_04 As System.Windows.Forms.Button
    Friend WithEvents Button_03 As System.Windows.Forms.Button
    Friend WithEvents Button_02 As System.Windows.Forms.Button
    Friend WithEvents Button_01 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Ux_Radio2 As Ux_Radio
    Friend WithEvents Ux_Radio1 As Ux_Radio
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Starts as Nothing and nothing here assigns it, so any code that reads it must check for
    ''' Nothing first.
    ''' </summary>
    Private SelectedListView As ListViewItem

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent returns, so no control may be
    ''' touched before that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base cleanup still runs even when releasing the
        ' container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then managed objects
            ' must not be touched, so the container is released only on an explicit Dispose. The
            ' container can also be Nothing, which the check guards against.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window handle and the child controls, so it must run
            ' whatever happened above.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
