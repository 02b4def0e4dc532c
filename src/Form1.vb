<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The Windows Forms designer writes the declarations in this region. Hand edits here can be
    ''' overwritten when the form is next saved in the designer.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause can bind to this menu's events.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu

    ''' <summary>
    ''' Friend and WithEvents together mean any code in the assembly can read or replace these
    ''' controls. Replacing one moves every Handles-bound handler from the old instance to the new
    ''' one, so assigning Nothing silently detaches those handlers.
    ''' </summary>
    Friend WithEvents czscreen As System.Windows.Forms.MenuItem
    Friend WithEvents map_showuc As System.Windows.Forms.MenuItem
    Friend WithEvents com_pbox As System.Windows.Forms.Panel
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents nesw_panel As System.Windows.Forms.Panel
    Friend WithEvents nesenw_panel As System.Windows.Forms.Panel
    Friend WithEvents sup_panel As System.Windows.Forms.Panel
    Friend WithEvents orpr_tb As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unlike mainMenu1, each MenuItem field here is WithEvents, so a Handles clause can bind Click
    ''' on a single item even though the menu that holds it cannot be bound.
    ''' </summary>
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mxy_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents br_lab As System.Windows.Forms.Label
    ''' <summary>
    ''' rb9 is a CheckBox despite its prefix, as are rb10, rb21 and rb29 to rb33, so each one
    ''' toggles on its own. Checking one never clears another, as RadioButtons sharing a container
    ''' would.
    ''' </summary>
    Friend WithEvents rb9 As System.Windows.Forms.CheckBox
    Friend WithEvents dis_cb As System.Windows.Forms.CheckBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents name_panel As System.Windows.Forms.Panel
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents rem_butt As System.Windows.Forms.Button
    Friend WithEvents name_combo As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' For this ListBox and every ComboBox declared here, SelectedIndex is -1 when nothing is
    ''' selected. Indexing Items with it then throws ArgumentOutOfRangeException, so the -1 case
    ''' must be tested first.
    ''' </summary>
    Friend WithEvents name_lib As System.Windows.Forms.ListBox
    Friend WithEvents mn_cb As System.Windows.Forms.CheckBox
    Friend WithEvents gen_panel As System.Windows.Forms.Panel
    Friend WithEvents tn_lab As System.Windows.Forms.Label
    Friend WithEvents den_combo As System.Windows.Forms.ComboBox
    Friend WithEvents den_lab As System.Windows.Forms.Label
    Friend WithEvents rb10 As System.Windows.Forms.CheckBox
    Friend WithEvents rb21 As System.Windows.Forms.CheckBox
    Friend WithEvents pa_but As System.Windows.Forms.Button
    Friend WithEvents pb3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' An ImageList stores all its images at one ImageSize, so an image added at another size is
    ''' scaled to that size when stored.
    ''' </summary>
    Friend WithEvents im1 As System.Windows.Forms.ImageList
    Friend WithEvents cop_but As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents mod_tab As System.Windows.Forms.TabPage
    Friend WithEvents sana As System.Windows.Forms.Panel
    Friend WithEvents cds_lb As System.Windows.Forms.ListBox
    Friend WithEvents comb_pan As System.Windows.Forms.Panel
    Friend WithEvents cba As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents etb As System.Windows.Forms.TextBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents ex_pan As System.Windows.Forms.Panel
    Friend WithEvents ctab As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents paja_base As System.Windows.Forms.Panel
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents paja_gen As System.Windows.Forms.Panel
    Friend WithEvents paja_stem As System.Windows.Forms.Panel
    Friend WithEvents paja_crown As System.Windows.Forms.Panel
    Friend WithEvents paja_other As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents exp_but As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents nhbut As System.Windows.Forms.Button
    Friend WithEvents whbut As System.Windows.Forms.Button
    Friend WithEvents ehbut As System.Windows.Forms.Button
    Friend WithEvents shbut As System.Windows.Forms.Button
    Friend WithEvents uhgt_but As System.Windows.Forms.Button
    Friend WithEvents phbut As System.Windows.Forms.Button
    Friend WithEvents pref_tab_order As System.Windows.Forms.CheckBox
    Friend WithEvents br_combo As System.Windows.Forms.ComboBox
    Friend WithEvents lhbut As System.Windows.Forms.Button
    Friend WithEvents jannapanna As System.Windows.Forms.Panel
    Friend WithEvents u2c As System.Windows.Forms.ComboBox
    Friend WithEvents u2l As System.Windows.Forms.Label
    Friend WithEvents u1c As System.Windows.Forms.ComboBox
    Friend WithEvents u1l As System.Windows.Forms.Label
    Friend WithEvents u5c As System.Windows.Forms.ComboBox
    Friend WithEvents u5l As System.Windows.Forms.Label
    Friend WithEvents u4c As System.Windows.Forms.ComboBox
    Friend WithEvents u4l As System.Windows.Forms.Label
    Friend WithEvents u3c As System.Windows.Forms.ComboBox
    Friend WithEvents u3l As System.Windows.Forms.Label
    Friend WithEvents aft As System.Windows.Forms.ListBox
    Friend WithEvents afs As System.Windows.Forms.ListBox
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents tk2 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, so using fk1 to fk5 or dk1 to dk5 as numbers needs a
    ''' conversion. For empty or non-numeric text, Val returns 0, while CInt and CDbl throw
    ''' InvalidCastException.
    ''' </summary>
    Friend WithEvents fk2 As System.Windows.Forms.TextBox
    Friend WithEvents dk2 As System.Windows.Forms.TextBox
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents rb32 As System.Windows.Forms.CheckBox
    Friend WithEvents rb31 As System.Windows.Forms.CheckBox
    Friend WithEvents rb30 As System.Windows.Forms.CheckBox
    Friend WithEvents rb29 As System.Windows.Forms.CheckBox
    Friend WithEvents rb33 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents et2 As System.Windows.Forms.ListBox
    Friend WithEvents et1 As System.Windows.Forms.ListBox
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents ictt As System.Windows.Forms.CheckBox
    Friend WithEvents dfhl As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal. Storing it in a Short or Byte field is a narrowing
    ''' conversion that throws OverflowException when the value is out of that type's range.
    ''' </summary>
    Friend WithEvents rs1x As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Setting Value in code to a number outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException rather than clamping, so a value written into rs1m, rm1x or
    ''' their siblings has to be range-checked before it is assigned.
    ''' </summary>
    Friend WithEvents rs1m As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents rm2m As System.Windows.Forms.NumericUpDown
    Friend WithEvents rs2m As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents rm2x As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents rs2x As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents rm1m As System.Windows.Forms.NumericUpDown
    Friend WithEvents rm1x As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents ent_box As System.Windows.Forms.Panel
    Friend WithEvents Button79 As System.Windows.Forms.Button
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents ert As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button80 As System.Windows.Forms.Button
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A TabPage shows only while it is in some TabControl's TabPages collection. Removing a page
    ''' hides it without disposing it, so its controls and their values stay reachable through these
    ''' fields.
    ''' </summary>
    Friend WithEvents uftc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents dk1 As System.Windows.Forms.TextBox
    Friend WithEvents fk1 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lk2 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents dk3 As System.Windows.Forms.TextBox
    Friend WithEvents fk3 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents dk4 As System.Windows.Forms.TextBox
    Friend WithEvents fk4 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents dk5 As System.Windows.Forms.TextBox
    Friend WithEvents fk5 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Button81 As System.Windows.Forms.Button
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents Button85 As System.Windows.Forms.Button
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem

#End Region

#Region " Declarations "

    ''' <summary>
    ''' String fields start as Nothing, so calling a member such as Length on one before it is
    ''' assigned throws NullReferenceException.
    ''' </summary>
    Private nneen As String
    Private naeen As String
    Private nceen As String
    Private nueen As String

    ''' <summary>
    ''' Starts at 0 like every numeric field, and 0 is also an ordinary Short value, so nothing here
    ''' tells an unset focus from a set one.
    ''' </summary>
    Private user_field_focus As Short

    ''' <summary>
    ''' Opens with two line breaks, the mirror of razx. Appended to a message, as in "Bad value"
    ''' &amp; tip_text, it gives the message, a blank line and then the tip on its own line.
    ''' </summary>
    Private Const tip_text As String = ControlChars.CrLf & ControlChars.CrLf & "Tip: You can use Disable to temporarily avoid error checking."

    ''' <summary>
    ''' The five defaults differ only in their final digit, 1 to 5. Being constants, they are fixed
    ''' when compiled and substituted at each use, so they cannot change at run time.
    ''' </summary>
    Private Const u1l_defs As String = "User 1"
    Private Const u2l_defs As String = "User 2"
    Private Const u3l_defs As String = "User 3"
    Private Const u4l_defs As String = "User 4"
    Private Const u5l_defs As String = "User 5"

    ''' <summary>
    ''' Single keeps about seven significant digits, so storing a Double such as picked_xx here
    ''' rounds it. For example, 1234567.8 becomes 1234567.75, because Single values near that size
    ''' are spaced 0.125 apart. Friend lets other classes in the assembly read and write all three.
    ''' </summary>
    Friend store_zoom As Single
    Friend store_x As Single
    Friend store_y As Single

    ''' <summary>
    ''' Ends with two line breaks, so text joined after it starts as its own paragraph below the
    ''' Demo Mode heading.
    ''' </summary>
    Private Const razx As String = "ValbeFen is currently in Demo Mode." & ControlChars.CrLf & ControlChars.CrLf
    ''' <summary>
    ''' Each of these three messages stands on its own and can follow razx.
    ''' </summary>
    Private Const razi As String = "The requested function has been disabled."
    Private Const razo As String = "The requested function only works with an unchanged Demo File."
    Private Const razz As String = "You have too many trees modified, please reload the demo file to use the Edit Function."

    ''' <summary>
    ''' Double carries about fifteen to sixteen significant digits, so values here lose precision
    ''' only when narrowed into a Single field such as store_x.
    ''' </summary>
    Private picked_xx As Double
    Private picked_yy As Double

    ''' <summary>
    ''' Friend and Const, so every class in the assembly shares this one string. An equality test
    ''' against it matches only this exact run of hyphens, with no trimming or partial match.
    ''' </summary>
    Friend Const list_separator As String = "---------------"

    ''' <summary>
    ''' Both flags start False, so until code sets them, a test reads as not a heading and not in
    ''' use.
    ''' </summary>
    Private edit_is_heading As Boolean
    Private edit_in_use As Boolean

    ''' <summary>
    ''' 1024 is 2 to the power 10, and Short tops out at 32767. Multiplying zoomy by another Short
    ''' of 32 or more gives at least 32768, so Short arithmetic throws OverflowException. An Integer
    ''' operand widens the product and avoids this.
    ''' </summary>
    Friend Const zoomy As Short = 1024

    ''' <summary>
    ''' The default 0 is also the first valid list index, so an unset value here cannot be told
    ''' apart from a real first item.
    ''' </summary>
    Private edit_orig_index As Short

    Private fcurr_nama As String
    Private fcurr_diam As String

    '' MAP STUFF ''
    Private boon As Short
    ''' <summary>
    ''' Any product of this Short with a Single such as map_but_scaler is itself a Single. For
    ''' example, 24 times 1.5 gives 36.0, but 25 times 1.5 gives 37.5, which needs rounding before
    ''' use as a whole pixel count.
    ''' </summary>
    Private map_but_size As Short
    Private map_but_scaler As Single
    ''' <summary>
    ''' Byte accepts only 0 to 255, and assigning -1 or 256 throws OverflowException, so -1 cannot
    ''' serve here as a not-set marker.
    ''' </summary>
    Private edit_source As Byte

    ' The nine map toolbar buttons, by their index in map_but_x and map_but_s.
    Private Const map_cancel As Short = 0
    Private Const map_ok As Short = 1
    Private Const map_close As Short = 2
    Private Const map_add As Short = 3
    Private Const map_add_mo As Short = 4
    Private Const map_add_bl As Short = 5
    Private Const map_rep As Short = 6
    Private Const map_in As Short = 7
    ''' <summary>
    ''' The highest index is 8, so an array holding one entry per button needs an upper bound of at
    ''' least 8. In VB, Dim a(8) gives exactly that.
    ''' </summary>
    Private Const map_out As Short = 8

    ''' <summary>
    ''' These are Single like store_x, so coordinates kept here have the same limit of about seven
    ''' significant digits.
    ''' </summary>
    Private press_px_x As Single
    Private press_px_y As Single
    Private csx As Single
    Private csy As Single

    Private picked_type As Boolean

    ''' <summary>
    ''' 70000 is above the Short maximum of 32767, so it needs Integer. Assigning it to a Short
    ''' field such as north or boon throws OverflowException.
    ''' </summary>
    Private Const kickin_sprd As Integer = 70000

    ''' <summary>
    ''' Double fields default to 0.0, so until they are assigned, a width computed as smap_x2 minus
    ''' smap_x1 is 0. Double division by that gives Infinity or NaN rather than an exception, and
    ''' the bad value spreads into later arithmetic.
    ''' </summary>
    Private smap_x1 As Double
    Private smap_y1 As Double
    Private smap_x2 As Double
    Private smap_y2 As Double

    Private ix1 As Double
    Private iy1 As Double
    Private ix2 As Double
    Private iy2 As Double

    Private iiix1 As Double
    Private iiiy1 As Double

    Private iix1 As Double
    Private iiy1 As Double
    Private iix2 As Double
    Private iiy2 As Double

    ''' <summary>
    ''' Color is a structure, so each of these holds its default value, equal to Color.Empty, until
    ''' assigned. Its alpha is 0, so painting with it shows nothing.
    ''' </summary>
    Private mode_col As System.Drawing.Color
    Private mode_strip As System.Drawing.Color

    ''' <summary>
    ''' Starts False, so before anything sets it, every check reads as out of bounds.
    ''' </summary>
    Private in_bounds As Boolean

    Private isay As Integer

    ''' <summary>
    ''' Short limits differences as well as values. With east at 30000 and west at -30000, east
    ''' minus west is 60000, and since Short minus Short stays Short, this throws OverflowException.
    ''' </summary>
    Private north As Short
    Private south As Short
    Private east As Short
    Private west As Short

    ''' <summary>
    ''' Single, unlike the Short fields above, so a fractional position such as 12.5 keeps its
    ''' fraction.
    ''' </summary>
    Private pixel_x As Single
    Private pixel_y As Single

    Private moox As Integer

    Private cp As String

    ''' <summary>
    ''' Another Byte, so it is limited to 0 through 255 and starts at 0, which is also a value it
    ''' could legitimately hold.
    ''' </summary>
    Private missing_code As Byte
    Private bt As String

#End Region

End Class
