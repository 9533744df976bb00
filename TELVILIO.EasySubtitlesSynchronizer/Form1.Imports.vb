Option Strict Off

Imports Video
Imports VideoPlayer
Imports telvilio.telvilio_classes
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository
Imports CookComputing.XmlRpc
Imports Ionic.Zip

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


End Class
