Imports System.IO.Compression
Imports Microsoft.VisualBasic.FileIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three public strings hold Nothing, not an empty string, until some code assigns them,
    ''' so any reader must allow for Nothing. Public access lets code outside this assembly read and
    ''' change them.
    ''' </summary>
    Public ArchivioDitte As String
    ''' <summary>
    ''' Like ArchivioDitte, this field and ComandoTAG are instance fields, not Shared, so each Form1
    ''' object keeps its own values and a value set on one open form is not seen by another.
    ''' </summary>
    Public CartellaOK_GeoRisorse As String
    Public ComandoTAG As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field starts as Nothing, so touching its members before a control is
    ''' assigned throws a NullReferenceException. Assigning a control attaches every method whose
    ''' Handles clause names the field, and reassigning the field detaches those methods from the
    ''' old control and attaches them to the new one. Friend access lets any code in the same
    ''' assembly reach these controls, but code outside the assembly cannot.
    ''' </summary>
    Friend WithEvents AnnullaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GraficaRasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ESCInterrmompeIlComandoAttivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterrompiComandoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Replacing this ToolStrip object moves only the handlers declared against ToolStrip5 itself;
    ''' each button in its own field keeps its own event wiring.
    ''' </summary>
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton32 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton35 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton36 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton37 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton38 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton39 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton40 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton41 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton42 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A drop-down button raises its own events when clicked, but choosing an entry from its
    ''' drop-down list raises Click on that entry's ToolStripMenuItem, so a handler for a menu
    ''' choice has to be attached to the item and not to this button.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DistanzaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoDistanzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MisurateDaUnPFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PuntoToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoMedioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoAllineatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PuntoSquadroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiViciniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParticelleAdiacentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentraSuPuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaModificheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators are drawn as dividing lines and are not selectable, so WithEvents on these two
    ''' fields matters only for non-click events such as layout or paint.
    ''' </summary>
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
End Class
