Imports TALNOREL_ClassLibrary
Imports TALNOREL_ClassLibrary.ComFunction
Imports TALNOREL_ClassLibrary.ComDefine
Imports TALNOREL_ClassLibrary.FileFunction

Namespace TorbeRa.NX

    Partial Public Class Form1

        Inherits System.Windows.Forms.Form

#Region " フォーム変数定義 "

        '//=========================================== Form1

        '//=========================================== Form1 by Form3

        Public WithEvents HandImage1 As System.Windows.Forms.PictureBox

        '//=========================================== Form1 by Form4

#End Region

    End Class

End Namespace
