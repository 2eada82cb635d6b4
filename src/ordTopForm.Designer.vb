' Designer part of ordTopForm: the order screen's controls and their layout.
Partial Public Class ordTopForm

    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox47 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox49 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox50 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox59 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox60 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox65 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox66 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox67 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox68 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox69 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox70 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox71 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox72 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox73 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox74 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox75 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox76 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox77 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox79 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox80 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox82 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox83 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox84 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox85 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox86 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox87 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox88 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox89 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox90 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox91 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox92 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox93 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox94 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox95 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox96 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox97 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox98 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox99 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox100 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox101 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox102 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox103 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox104 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox105 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox106 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox107 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox108 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox109 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox110 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox111 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox112 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox113 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox114 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox115 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox120 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox137 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox138 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox139 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox140 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox161 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox170 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox171 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox172 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox173 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox174 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox175 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox176 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox177 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox178 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox179 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox180 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox181 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox182 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox183 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox184 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox185 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox186 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox187 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox188 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox189 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox190 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox191 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox192 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox193 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox194 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox195 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox196 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox322 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox323 As System.Windows.Forms.TextBox
    Friend WithEvents TotalsPanel As System.Windows.Forms.Panel
    Friend WithEvents TextBox116 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox117 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox118 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox119 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox121 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox122 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox123 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox124 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox125 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox126 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox127 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox128 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox129 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox130 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox131 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox132 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox133 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox134 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox135 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox136 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents invBotPanel As System.Windows.Forms.Panel
    Friend WithEvents FormExitBut As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox81 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
#Region "Component Objects"
    ''' <summary>
    ''' These 22 boxes, TextBox197 through TextBox218, are declared WithEvents so a Handles clause
    ''' can name them. Assigning a different TextBox to one of these fields moves its Handles-bound
    ''' handlers to the new box. Without WithEvents, any such clause fails to compile and handlers
    ''' must be attached with AddHandler.
    ''' </summary>
    Friend WithEvents TextBox197 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox198 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox199 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox200 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox201 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox202 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox203 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox204 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox205 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox206 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox207 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox208 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox209 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox210 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox211 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox212 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox213 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox214 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox215 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox216 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox217 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox218 As System.Windows.Forms.TextBox

#End Region
    Friend WithEvents TextBox219 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox220 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox241 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox261 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox262 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox263 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox264 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox265 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox266 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox267 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox268 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox269 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox270 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox271 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox272 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox273 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox274 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox275 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox276 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox277 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox278 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox279 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' WithEvents lets handlers bind with Handles clauses. Assigning a new control to one of these
    ''' fields moves its handlers to the new control, and dropping WithEvents breaks every Handles
    ''' clause that names the field.
    ''' </summary>
    Friend WithEvents toplabel As System.Windows.Forms.Label
    Friend WithEvents botpanel As System.Windows.Forms.Panel
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents helpbox As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents viewBut As System.Windows.Forms.Button
    Friend WithEvents editBut As System.Windows.Forms.Button
    Friend WithEvents StockBut As System.Windows.Forms.Button
    Friend WithEvents EditTopPanel As System.Windows.Forms.Panel
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents ListSizeSmBut As System.Windows.Forms.Button
    Friend WithEvents ScanBox As System.Windows.Forms.TextBox
    Friend WithEvents OkScanBut As System.Windows.Forms.Button
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons clear each other only when they share a parent container, so moving one to
    ''' another panel lets both stay checked.
    ''' </summary>
    Friend WithEvents FindCk As System.Windows.Forms.RadioButton
    Friend WithEvents ScanCk As System.Windows.Forms.RadioButton
    Friend WithEvents PartsList As System.Windows.Forms.ListView
    Friend WithEvents recnum As System.Windows.Forms.ColumnHeader
    Friend WithEvents Part As System.Windows.Forms.ColumnHeader
    Friend WithEvents des As System.Windows.Forms.ColumnHeader
    Friend WithEvents Price As System.Windows.Forms.ColumnHeader
    Friend WithEvents catalogue As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListSizeLgBut As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents fileBox As System.Windows.Forms.TextBox
    Friend WithEvents RefindCK As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These are CheckBoxes, so any number of them can be checked at once.
    ''' </summary>
    Friend WithEvents partnumCk As System.Windows.Forms.CheckBox
    Friend WithEvents descripCk As System.Windows.Forms.CheckBox
    Friend WithEvents catalogCk As System.Windows.Forms.CheckBox
    Friend WithEvents groupCk As System.Windows.Forms.CheckBox
    Friend WithEvents noteCk As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This type comes from the VB6 compatibility assembly, so that reference must stay in the
    ''' project.
    ''' </summary>
    Friend WithEvents FileListBox As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents StockPanel As System.Windows.Forms.Panel
    Friend WithEvents StatPanel As System.Windows.Forms.Panel
    Friend WithEvents FilledCk As System.Windows.Forms.RadioButton
    Friend WithEvents OrdCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents firstBox As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents TextBox280 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox281 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox282 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox283 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox284 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox285 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox286 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox287 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox288 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox289 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox290 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox291 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox292 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox293 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox294 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox295 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox296 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox297 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox298 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox299 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox300 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox321 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' WithEvents lets handlers in this class attach through Handles clauses. Assigning a new TextBox
    ''' to one of these fields moves those handlers to the new box and unhooks the old one.
    ''' </summary>
    Friend WithEvents TextBox302 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox303 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox304 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox305 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox306 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox307 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox308 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox309 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox310 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox311 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox312 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox313 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox314 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox315 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox316 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox317 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox318 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox319 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox320 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Renaming or removing any of these fields stops every Handles clause naming it from compiling.
    ''' </summary>
    Friend WithEvents TextBox224 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox225 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox226 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox361 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox362 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox363 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox364 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox365 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox366 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox367 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox368 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox369 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox370 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox371 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox372 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox373 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox374 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox375 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox376 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox377 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox378 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox379 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox380 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox341 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox342 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' WithEvents is required for any Handles clause naming these boxes to compile; assigning a new
    ''' box to a field moves its Handles-bound handlers from the old box to the new one.
    ''' </summary>
    Friend WithEvents TextBox227 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox228 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox229 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox230 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox231 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox232 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox233 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox234 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox235 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox236 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox237 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox238 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox239 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox240 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declarations are not in numeric order, so find a box by its name rather than by counting
    ''' lines.
    ''' </summary>
    Friend WithEvents TextBox221 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox222 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox223 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox141 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox142 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox143 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox144 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox343 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox344 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox345 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox346 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox347 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox348 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox349 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox350 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox351 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox352 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox353 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox354 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox355 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox356 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox357 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox358 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox359 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox360 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents namebox As System.Windows.Forms.TextBox
    Friend WithEvents toppanel As System.Windows.Forms.Panel
    Friend WithEvents topbutpanel As System.Windows.Forms.Panel
    Friend WithEvents helpBut As System.Windows.Forms.Button
    Friend WithEvents tmaxbut As System.Windows.Forms.Button
    Friend WithEvents texitbut As System.Windows.Forms.Button
    Friend WithEvents Tminbut As System.Windows.Forms.Button
    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields get the box's events.
    ''' Assigning a new TextBox to a field moves those handlers to the new box and detaches them
    ''' from the old one.
    ''' </summary>
    Friend WithEvents TextBox145 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox146 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox147 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox148 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox149 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox150 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox151 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox152 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox153 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox154 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox155 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox156 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox157 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox158 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox159 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox160 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaration order does not matter for event wiring. Handles clauses bind by field name, so
    ''' renaming a field means renaming it in every Handles clause too.
    ''' </summary>
    Friend WithEvents TextBox61 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
    Friend WithEvents contactBox As System.Windows.Forms.TextBox
    Friend WithEvents RetDoneCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents PhBox As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents CityBox As System.Windows.Forms.TextBox
    Friend WithEvents addBox As System.Windows.Forms.TextBox
    Friend WithEvents PostBox As System.Windows.Forms.TextBox
    Friend WithEvents MobBox As System.Windows.Forms.TextBox
    Friend WithEvents FaxBox As System.Windows.Forms.TextBox
    Friend WithEvents addPanel As System.Windows.Forms.Panel
    Friend WithEvents MainAddCk As System.Windows.Forms.RadioButton
    Friend WithEvents DeliveryCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents JobL As System.Windows.Forms.Label
    Friend WithEvents OrdBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeBox As System.Windows.Forms.TextBox
    Friend WithEvents SpareBox As System.Windows.Forms.TextBox
    Friend WithEvents OrderL As System.Windows.Forms.Label
    Friend WithEvents SpareL As System.Windows.Forms.Label
    Friend WithEvents CodeL As System.Windows.Forms.Label
    Friend WithEvents CrDateBox As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents STaxBox As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents jobBox As System.Windows.Forms.TextBox
    Friend WithEvents TermBox As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents AgeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents YearBox As System.Windows.Forms.TextBox
    Friend WithEvents MonBox As System.Windows.Forms.TextBox
    Friend WithEvents DayBox As System.Windows.Forms.TextBox
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive the boxes' events.
    ''' Assigning a different TextBox to a field moves those handlers to the new control, and
    ''' setting a field to Nothing detaches them, so replace a box through its field.
    ''' </summary>
    Friend WithEvents TextBox247 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox248 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox249 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox250 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox251 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox252 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox253 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox254 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox255 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox256 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox257 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox258 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox259 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox260 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
#End Region
    Friend WithEvents StaffBox As System.Windows.Forms.TextBox
    Friend WithEvents salespL As System.Windows.Forms.Label
    Friend WithEvents TextBox381 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox382 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox383 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox384 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox385 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox386 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox387 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox388 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox389 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox390 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox391 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox392 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox393 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox394 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox395 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox396 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox397 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox398 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox399 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox400 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox301 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls through Handles clauses. Assigning a
    ''' new control to one of these fields moves its handlers to that control, so a replacement
    ''' control must be assigned through the field to keep its handlers.
    ''' </summary>
    Friend WithEvents m1 As System.Windows.Forms.Button
    Friend WithEvents HotkeyExit As System.Windows.Forms.Button
    Friend WithEvents b7 As System.Windows.Forms.Button
    Friend WithEvents b6 As System.Windows.Forms.Button
    Friend WithEvents b5 As System.Windows.Forms.Button
    Friend WithEvents b4 As System.Windows.Forms.Button
    Friend WithEvents b3 As System.Windows.Forms.Button
    Friend WithEvents b2 As System.Windows.Forms.Button
    Friend WithEvents b33 As System.Windows.Forms.Button
    Friend WithEvents b25 As System.Windows.Forms.Button
    Friend WithEvents b17 As System.Windows.Forms.Button
    Friend WithEvents b9 As System.Windows.Forms.Button
    Friend WithEvents b1 As System.Windows.Forms.Button
    Friend WithEvents hotkeyBut As System.Windows.Forms.Button
    Friend WithEvents hotkeyCk As System.Windows.Forms.CheckBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents PEditBut As System.Windows.Forms.Button
    Friend WithEvents PAddBut As System.Windows.Forms.Button
    Friend WithEvents salesBut As System.Windows.Forms.Button
    Friend WithEvents ActLable As System.Windows.Forms.Label
    Friend WithEvents TextBox324 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox325 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox326 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox327 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox328 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox329 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox330 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox331 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox332 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox333 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox334 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox335 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox336 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox337 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox338 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox339 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox340 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox242 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox243 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox244 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox245 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox246 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox162 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox163 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox164 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox165 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox166 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox167 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox168 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox169 As System.Windows.Forms.TextBox
    Friend WithEvents InvDnBut As System.Windows.Forms.Button
    Friend WithEvents InvUpBut As System.Windows.Forms.Button
    Friend WithEvents NewBut As System.Windows.Forms.Button
    Friend WithEvents copyBut As System.Windows.Forms.Button
    Friend WithEvents invDocVBut As System.Windows.Forms.Button
    Friend WithEvents loadoldBut As System.Windows.Forms.Button
    Friend WithEvents EmailBut As System.Windows.Forms.Button
    Friend WithEvents PayInvBut As System.Windows.Forms.Button
    Friend WithEvents viewTotBut As System.Windows.Forms.Button
    Friend WithEvents PartFillBut As System.Windows.Forms.Button
    Friend WithEvents PrnBut As System.Windows.Forms.Button
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents ReturnBut As System.Windows.Forms.Button
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents AccDocBut As System.Windows.Forms.Button
    Friend WithEvents ServiceBut As System.Windows.Forms.Button
    Friend WithEvents stock2But As System.Windows.Forms.Button
    Friend WithEvents wrapBut As System.Windows.Forms.Button
    Friend WithEvents partpayBut As System.Windows.Forms.Button
    Friend WithEvents replaceBut As System.Windows.Forms.Button
    Friend WithEvents emailsaveBut As System.Windows.Forms.Button
    Friend WithEvents VTotBut As System.Windows.Forms.Button
    Friend WithEvents InvDocBut As System.Windows.Forms.Button
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents FindOPTPanel As System.Windows.Forms.Panel
    Friend WithEvents AskPriceCk As System.Windows.Forms.CheckBox
    Friend WithEvents askQutCk As System.Windows.Forms.CheckBox
    Friend WithEvents allPartsOpt As System.Windows.Forms.RadioButton
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents SaveBut As System.Windows.Forms.Button
    Friend WithEvents prnSavBut As System.Windows.Forms.Button
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents SavefindsetBut As System.Windows.Forms.Button
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents stocklabel As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents BOrderLabel As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents binLabel As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents loadStockbookBut As System.Windows.Forms.Button
    Friend WithEvents ExitStockBut As System.Windows.Forms.Button
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents reloadBut As System.Windows.Forms.Button
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents Notepanel As System.Windows.Forms.Panel
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents noteexitBut As System.Windows.Forms.Button
    Friend WithEvents NotesBox As System.Windows.Forms.TextBox
    Friend WithEvents showPictBut As System.Windows.Forms.Button
    Friend WithEvents picturePanel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicttopPanel As System.Windows.Forms.Panel
    Friend WithEvents picBut As System.Windows.Forms.Button
    Friend WithEvents upPicBut As System.Windows.Forms.Button
    Friend WithEvents maxpicBut As System.Windows.Forms.Button
    Friend WithEvents dnpicbut As System.Windows.Forms.Button
    Friend WithEvents exPicbut As System.Windows.Forms.Button
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents spellBut As System.Windows.Forms.Button
    Friend WithEvents noteBut As System.Windows.Forms.Button
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents C1Spell1 As C1.Win.C1Spell.C1Spell
    Friend WithEvents spellnoteBut As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CEmailBut As System.Windows.Forms.Button
    Friend WithEvents pay2but As System.Windows.Forms.Button
    Friend WithEvents listfullCk As System.Windows.Forms.CheckBox
    Friend WithEvents scanbackCk As System.Windows.Forms.CheckBox
    Friend WithEvents ReturnCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents BkOrderOpt As System.Windows.Forms.RadioButton
    Friend WithEvents ReOderOpt As System.Windows.Forms.RadioButton
    Friend WithEvents AllSuppCk As System.Windows.Forms.CheckBox
    Friend WithEvents TSuppCk As System.Windows.Forms.CheckBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents reorderLabel As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents onOrderLabel As System.Windows.Forms.Label
    Friend WithEvents emailPanel As System.Windows.Forms.Panel
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents OrPan As System.Windows.Forms.Panel
    Friend WithEvents BrPan As System.Windows.Forms.Panel
    Friend WithEvents GrPan As System.Windows.Forms.Panel
    Friend WithEvents collateCk As System.Windows.Forms.CheckBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents packLabel As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents AllBut As System.Windows.Forms.Button
    Friend WithEvents SuppCk As System.Windows.Forms.RadioButton
    Friend WithEvents PAck As System.Windows.Forms.RadioButton
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents HotKeyPanel As System.Windows.Forms.Panel
    Friend WithEvents b40 As System.Windows.Forms.Button
    Friend WithEvents b39 As System.Windows.Forms.Button
    Friend WithEvents b38 As System.Windows.Forms.Button
    Friend WithEvents b37 As System.Windows.Forms.Button
    Friend WithEvents b36 As System.Windows.Forms.Button
    Friend WithEvents b35 As System.Windows.Forms.Button
    Friend WithEvents b34 As System.Windows.Forms.Button
    Friend WithEvents b32 As System.Windows.Forms.Button
    Friend WithEvents b31 As System.Windows.Forms.Button
    Friend WithEvents b30 As System.Windows.Forms.Button
    Friend WithEvents b29 As System.Windows.Forms.Button
    Friend WithEvents b28 As System.Windows.Forms.Button
    Friend WithEvents b27 As System.Windows.Forms.Button
    Friend WithEvents b26 As System.Windows.Forms.Button
    Friend WithEvents b24 As System.Windows.Forms.Button
    Friend WithEvents b23 As System.Windows.Forms.Button
    Friend WithEvents b22 As System.Windows.Forms.Button
    Friend WithEvents b21 As System.Windows.Forms.Button
    Friend WithEvents b20 As System.Windows.Forms.Button
    Friend WithEvents b19 As System.Windows.Forms.Button
    Friend WithEvents b18 As System.Windows.Forms.Button
    Friend WithEvents b16 As System.Windows.Forms.Button
    Friend WithEvents b15 As System.Windows.Forms.Button
    Friend WithEvents b14 As System.Windows.Forms.Button
    Friend WithEvents b13 As System.Windows.Forms.Button
    Friend WithEvents b12 As System.Windows.Forms.Button
    Friend WithEvents b11 As System.Windows.Forms.Button
    Friend WithEvents b10 As System.Windows.Forms.Button
    Friend WithEvents b8 As System.Windows.Forms.Button
    Friend WithEvents m4 As System.Windows.Forms.Button
    Friend WithEvents m3 As System.Windows.Forms.Button
    Friend WithEvents m2 As System.Windows.Forms.Button

    Private tabNo As Integer

    Private Function Mk(Of T As {Control, New})(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, Optional ByVal text As String = "", Optional ByVal tag As String = Nothing) As T
        Dim c As New T
        c.Location = New Point(x, y)
        c.Size = New Size(w, h)
        c.Text = text
        c.Tag = tag
        c.TabIndex = tabNo
        tabNo += 1
        parent.Controls.Add(c)
        Return c
    End Function

    Private Function Cell(ByVal row As Integer, ByVal col As Integer) As TextBox
        Dim x() As Integer = {24, 414, 494, 538, 604}
        Dim w() As Integer = {390, 80, 44, 66, 66}
        Dim c As TextBox = Mk(Of TextBox)(Me.invBotPanel, x(col), (row - 1) * 21, w(col), 20, "", row.ToString)
        c.BorderStyle = BorderStyle.FixedSingle
        c.BackColor = Color.FromArgb(240, 240, 240)
        If col = 1 Then c.TextAlign = HorizontalAlignment.Right
        Return c
    End Function

    Private Function RowNo(ByVal row As Integer) As Label
        Dim c As Label = Mk(Of Label)(Me.invBotPanel, 0, (row - 1) * 21 + 3, 22, 16, row.ToString)
        c.TextAlign = ContentAlignment.TopRight
        Return c
    End Function

    Private Function HotKey(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal tag As String) As Button
        Dim c As Button = Mk(Of Button)(parent, x, y, w, h, "", tag)
        c.FlatStyle = FlatStyle.Flat
        c.FlatAppearance.BorderSize = 3
        Return c
    End Function

    Private Function ColHead(ByVal text As String, ByVal w As Integer) As ColumnHeader
        ColHead = New ColumnHeader
        ColHead.Text = text
        ColHead.Width = w
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim bold As New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold)
        Dim head As New Font(Me.Font, FontStyle.Bold)
        Me.SuspendLayout()
        Me.ClientSize = New Size(1008, 696)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Tag = "Point at a button or box to see what it does.  F1 = Help"
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1.Interval = 300
        Me.C1Spell1 = New C1.Win.C1Spell.C1Spell(Me.components)
        Me.emailPanel = Mk(Of Panel)(Me, 365, 300, 280, 60)
        Me.emailPanel.BorderStyle = BorderStyle.FixedSingle
        Me.emailPanel.BackColor = Color.LightYellow
        Me.emailPanel.Visible = False
        Me.Label141 = Mk(Of Label)(Me.emailPanel, 0, 0, 278, 58, " Email Working")
        Me.Label141.Font = bold
        Me.Label141.TextAlign = ContentAlignment.MiddleCenter
        Me.Notepanel = Mk(Of Panel)(Me, 120, 150, 741, 423, "", "Supplier notes: type notes about this supplier, then Save & Close.")
        Me.Notepanel.BorderStyle = BorderStyle.FixedSingle
        Me.Notepanel.BackColor = Color.Beige
        Me.Notepanel.Visible = False
        Me.Label142 = Mk(Of Label)(Me.Notepanel, 8, 6, 300, 20, "Supplier Notes")
        Me.Label142.Font = bold
        Me.NotesBox = Mk(Of TextBox)(Me.Notepanel, 8, 30, 723, 350)
        Me.NotesBox.Multiline = True
        Me.NotesBox.ScrollBars = ScrollBars.Vertical
        Me.NotesBox.MaxLength = 2000
        Me.noteexitBut = Mk(Of Button)(Me.Notepanel, 8, 388, 120, 28, "Save && Close")
        Me.spellnoteBut = Mk(Of Button)(Me.Notepanel, 136, 388, 120, 28, "Spell Check")
        Me.Label146 = Mk(Of Label)(Me.Notepanel, 264, 386, 300, 16, "Notes are kept with the supplier, not the order.")
        Me.Label147 = Mk(Of Label)(Me.Notepanel, 264, 402, 300, 16, "Spelling is checked as you type.")
        Me.Label149 = Mk(Of Label)(Me.Notepanel, 580, 394, 150, 16, "Up to 2000 characters.")
        Me.picturePanel = Mk(Of Panel)(Me, 740, 66, 245, 210)
        Me.picturePanel.BorderStyle = BorderStyle.FixedSingle
        Me.picturePanel.Visible = False
        Me.PictureBox1 = Mk(Of PictureBox)(Me.picturePanel, 0, 22, 243, 186, "", "Click to move the picture up or down; right click to close it.")
        Me.PictureBox1.Dock = DockStyle.Fill
        Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicttopPanel = Mk(Of Panel)(Me.picturePanel, 0, 0, 243, 22, "", "Double click to enlarge or shrink the picture.")
        Me.PicttopPanel.Dock = DockStyle.Top
        Me.PicttopPanel.BackColor = Color.Silver
        Me.Label148 = Mk(Of Label)(Me.PicttopPanel, 2, 4, 80, 16, "Part Picture")
        Me.picBut = Mk(Of Button)(Me.PicttopPanel, 93, 1, 36, 20, "Full", "Fill the screen with the picture.")
        Me.upPicBut = Mk(Of Button)(Me.PicttopPanel, 130, 1, 28, 20, "Up", "Move the picture up.")
        Me.dnpicbut = Mk(Of Button)(Me.PicttopPanel, 159, 1, 30, 20, "Dn", "Move the picture down.")
        Me.maxpicBut = Mk(Of Button)(Me.PicttopPanel, 190, 1, 32, 20, "Max", "Enlarge or shrink the picture.")
        Me.exPicbut = Mk(Of Button)(Me.PicttopPanel, 223, 1, 20, 20, "X", "Close the picture.")
        Me.FindOPTPanel = Mk(Of Panel)(Me, 720, 224, 288, 445, "", "Find and list options for stock mode.")
        Me.FindOPTPanel.BorderStyle = BorderStyle.FixedSingle
        Me.FindOPTPanel.Visible = False
        Me.Label114 = Mk(Of Label)(Me.FindOPTPanel, 4, 4, 136, 18, "Find in", "Fields that Find and Refind search.")
        Me.Label114.Font = head
        Me.partnumCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 22, 136, 18, "Part number", "Find searches part numbers.")
        Me.descripCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 42, 136, 18, "Description", "Find searches descriptions.")
        Me.catalogCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 62, 136, 18, "Catalogue", "Find searches catalogue numbers.")
        Me.groupCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 82, 136, 18, "Group", "Find searches part groups.")
        Me.noteCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 102, 136, 18, "Part notes", "Find searches part notes.")
        Me.Label116 = Mk(Of Label)(Me.FindOPTPanel, 4, 126, 136, 18, "List", "Which parts are listed.")
        Me.Label116.Font = head
        Me.allPartsOpt = Mk(Of RadioButton)(Me.FindOPTPanel, 4, 144, 136, 18, "All parts", "List all parts.")
        Me.ReOderOpt = Mk(Of RadioButton)(Me.FindOPTPanel, 4, 164, 136, 18, "Re-order", "List parts at or below their re-order point.")
        Me.BkOrderOpt = Mk(Of RadioButton)(Me.FindOPTPanel, 4, 184, 136, 18, "Back orders", "List parts on back order.")
        Me.Label118 = Mk(Of Label)(Me.FindOPTPanel, 4, 208, 136, 18, "Supplier", "Parts of all suppliers or of this order's supplier.")
        Me.Label118.Font = head
        Me.AllSuppCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 226, 136, 18, "All suppliers", "List parts of all suppliers.")
        Me.TSuppCk = Mk(Of CheckBox)(Me.FindOPTPanel, 4, 246, 136, 18, "This supplier", "List only parts of this order's supplier.")
        Me.Label120 = Mk(Of Label)(Me.FindOPTPanel, 146, 4, 136, 18, "When adding", "How parts are added to the order.")
        Me.Label120.Font = head
        Me.askQutCk = Mk(Of CheckBox)(Me.FindOPTPanel, 146, 22, 136, 18, "Ask quantity", "Ask for the quantity of each part added.")
        Me.AskPriceCk = Mk(Of CheckBox)(Me.FindOPTPanel, 146, 42, 136, 18, "Ask price", "Ask for the cost of each part added.")
        Me.collateCk = Mk(Of CheckBox)(Me.FindOPTPanel, 146, 62, 136, 18, "Repeat on new line", "A part added again gets its own line instead of adding to the quantity.")
        Me.scanbackCk = Mk(Of CheckBox)(Me.FindOPTPanel, 146, 82, 136, 18, "Back to Scan", "Return to Scan after each part is added.")
        Me.listfullCk = Mk(Of CheckBox)(Me.FindOPTPanel, 146, 102, 136, 18, "Full list", "Show the full size list when searching.")
        Me.Label137 = Mk(Of Label)(Me.FindOPTPanel, 146, 126, 136, 18, "Hot keys")
        Me.Label137.Font = head
        Me.hotkeyCk = Mk(Of CheckBox)(Me.FindOPTPanel, 146, 144, 136, 18, "Show hot keys", "Open the hot key buttons with stock mode.")
        Me.Label138 = Mk(Of Label)(Me.FindOPTPanel, 146, 196, 136, 18, "Stock book", "Stock book tools.")
        Me.Label138.Font = head
        Me.hotkeyBut = Mk(Of Button)(Me.FindOPTPanel, 146, 164, 136, 26, "Hot Keys", "Show or hide the hot key buttons.")
        Me.reloadBut = Mk(Of Button)(Me.FindOPTPanel, 146, 214, 136, 26, "Reload", "Reload the stock file.")
        Me.loadStockbookBut = Mk(Of Button)(Me.FindOPTPanel, 146, 244, 136, 26, "Open Stock Book", "Open the stock book program.")
        Me.SavefindsetBut = Mk(Of Button)(Me.FindOPTPanel, 4, 280, 136, 30, "Save Settings", "Save these options as this computer's defaults.")
        Me.ExitStockBut = Mk(Of Button)(Me.FindOPTPanel, 146, 280, 136, 30, "Exit Stock  Esc", "Leave stock mode and go back to editing.")
        Me.Label109 = Mk(Of Label)(Me.FindOPTPanel, 4, 320, 278, 48, "Right click a part to edit it.  Ctrl+Down and Ctrl+Up change the list size.", "Right click a part in the list to edit it.")
        Me.ViewButPanel = Mk(Of Panel)(Me, 720, 224, 288, 306, "", "View mode: pick an order action.")
        Me.ViewButPanel.BorderStyle = BorderStyle.FixedSingle
        Me.InvDnBut = Mk(Of Button)(Me.ViewButPanel, 4, 4, 60, 40, "< Prev", "Show the previous order (Ctrl+Left).")
        Me.FormExitBut = Mk(Of Button)(Me.ViewButPanel, 68, 4, 150, 40, "Exit  Esc", "Leave the order screen.")
        Me.FormExitBut.Font = bold
        Me.InvUpBut = Mk(Of Button)(Me.ViewButPanel, 222, 4, 60, 40, "Next >", "Show the next order (Ctrl+Right).")
        Me.NewBut = Mk(Of Button)(Me.ViewButPanel, 4, 52, 136, 32, "New Order", "Pick a supplier and start a new order.")
        Me.copyBut = Mk(Of Button)(Me.ViewButPanel, 146, 52, 136, 32, "Copy Order", "Copy an order into a new order in this book.")
        Me.loadoldBut = Mk(Of Button)(Me.ViewButPanel, 4, 88, 136, 32, "Load Order", "Load an order by book prefix and number.")
        Me.PrnBut = Mk(Of Button)(Me.ViewButPanel, 146, 88, 136, 32, "Print", "Print the order.")
        Me.EmailBut = Mk(Of Button)(Me.ViewButPanel, 4, 124, 136, 32, "Email", "Email the order to the supplier (green when an address is set).")
        Me.invDocVBut = Mk(Of Button)(Me.ViewButPanel, 146, 124, 136, 32, "Order Docs", "Documents kept with this order.")
        Me.PayInvBut = Mk(Of Button)(Me.ViewButPanel, 4, 160, 136, 32, "Finalise Order", "Fill the whole order and send it to the creditors.")
        Me.PartFillBut = Mk(Of Button)(Me.ViewButPanel, 146, 160, 136, 32, "Part Fill", "Fill the received quantities and send them to the creditors.")
        Me.viewTotBut = Mk(Of Button)(Me.ViewButPanel, 4, 196, 136, 32, "Totals", "Show the order totals.")
        Me.EditButPanel = Mk(Of Panel)(Me, 720, 224, 288, 306, "", "Edit mode: save or work on the order.")
        Me.EditButPanel.BorderStyle = BorderStyle.FixedSingle
        Me.EditButPanel.Visible = False
        Me.SaveBut = Mk(Of Button)(Me.EditButPanel, 4, 4, 136, 40, "Save  Esc", "Save the order and go back to view mode.")
        Me.SaveBut.Font = bold
        Me.prnSavBut = Mk(Of Button)(Me.EditButPanel, 146, 4, 136, 40, "Save && Print", "Save the order, then print it.")
        Me.stock2But = Mk(Of Button)(Me.EditButPanel, 4, 52, 136, 30, "Stock  F3", "Add parts from the stock book.")
        Me.spellBut = Mk(Of Button)(Me.EditButPanel, 146, 52, 136, 30, "Spell Check", "Check the spelling of the header and lines.")
        Me.noteBut = Mk(Of Button)(Me.EditButPanel, 4, 86, 136, 30, "Supplier Notes", "Open the notes kept for this supplier.")
        Me.replaceBut = Mk(Of Button)(Me.EditButPanel, 146, 86, 136, 30, "Change Supplier", "Put another supplier on this order.")
        Me.emailsaveBut = Mk(Of Button)(Me.EditButPanel, 4, 120, 136, 30, "Save && Email", "Save the order, then email it.")
        Me.CEmailBut = Mk(Of Button)(Me.EditButPanel, 146, 120, 136, 30, "Email Supplier", "Write an email to the supplier (green when an address is set).")
        Me.AccDocBut = Mk(Of Button)(Me.EditButPanel, 4, 154, 136, 30, "Supplier Docs", "Documents kept for this supplier.")
        Me.InvDocBut = Mk(Of Button)(Me.EditButPanel, 146, 154, 136, 30, "Order Docs", "Documents kept with this order.")
        Me.ServiceBut = Mk(Of Button)(Me.EditButPanel, 4, 188, 136, 30, "Mark Last Order", "Record this order as the supplier's last order, dated today.")
        Me.pay2but = Mk(Of Button)(Me.EditButPanel, 146, 188, 136, 30, "Finalise Order")
        Me.partpayBut = Mk(Of Button)(Me.EditButPanel, 4, 222, 136, 30, "Part Fill", "Save, then fill the received quantities.")
        Me.VTotBut = Mk(Of Button)(Me.EditButPanel, 146, 222, 136, 30, "Totals", "Show the order totals.")
        Me.wrapBut = Mk(Of Button)(Me.EditButPanel, 4, 256, 136, 30, "Word Wrap", "Turn word wrap of long part lines on or off.")
        Me.WordRapCk = Mk(Of CheckBox)(Me.EditButPanel, 150, 258, 130, 22, "Wrap", "When ticked, a full part line carries its last word to the next line.")
        Me.Button1 = Mk(Of Button)(Me.EditButPanel, 4, 290, 10, 10)
        Me.Button1.Visible = False
        Me.TotalsPanel = Mk(Of Panel)(Me, 720, 272, 288, 258, "", "The order totals.")
        Me.TotalsPanel.BorderStyle = BorderStyle.FixedSingle
        Me.Label82 = Mk(Of Label)(Me.TotalsPanel, 4, 6, 140, 18, "Parts ex tax")
        Me.partscostLabel = Mk(Of Label)(Me.TotalsPanel, 146, 4, 136, 18)
        Me.partscostLabel.BorderStyle = BorderStyle.FixedSingle
        Me.partscostLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label84 = Mk(Of Label)(Me.TotalsPanel, 4, 26, 140, 18, "Parts tax")
        Me.partmarkLabel = Mk(Of Label)(Me.TotalsPanel, 146, 24, 136, 18)
        Me.partmarkLabel.BorderStyle = BorderStyle.FixedSingle
        Me.partmarkLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label143 = Mk(Of Label)(Me.TotalsPanel, 4, 46, 140, 18, "Parts total")
        Me.partsellLabel = Mk(Of Label)(Me.TotalsPanel, 146, 44, 136, 18)
        Me.partsellLabel.BorderStyle = BorderStyle.FixedSingle
        Me.partsellLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label151 = Mk(Of Label)(Me.TotalsPanel, 4, 66, 140, 18, "Freight ex tax")
        Me.labCostLabel = Mk(Of Label)(Me.TotalsPanel, 146, 64, 136, 18)
        Me.labCostLabel.BorderStyle = BorderStyle.FixedSingle
        Me.labCostLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label134 = Mk(Of Label)(Me.TotalsPanel, 4, 86, 140, 18, "Freight tax")
        Me.LabMarkLabel = Mk(Of Label)(Me.TotalsPanel, 146, 84, 136, 18)
        Me.LabMarkLabel.BorderStyle = BorderStyle.FixedSingle
        Me.LabMarkLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label135 = Mk(Of Label)(Me.TotalsPanel, 4, 106, 140, 18, "Freight total")
        Me.LabSellLabel = Mk(Of Label)(Me.TotalsPanel, 146, 104, 136, 18)
        Me.LabSellLabel.BorderStyle = BorderStyle.FixedSingle
        Me.LabSellLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label136 = Mk(Of Label)(Me.TotalsPanel, 4, 126, 140, 18, "Total ex tax")
        Me.ExTaxTotLabel = Mk(Of Label)(Me.TotalsPanel, 146, 124, 136, 18)
        Me.ExTaxTotLabel.BorderStyle = BorderStyle.FixedSingle
        Me.ExTaxTotLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label139 = Mk(Of Label)(Me.TotalsPanel, 4, 146, 140, 18, "Tax")
        Me.TaxTotLabel = Mk(Of Label)(Me.TotalsPanel, 146, 144, 136, 18)
        Me.TaxTotLabel.BorderStyle = BorderStyle.FixedSingle
        Me.TaxTotLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label140 = Mk(Of Label)(Me.TotalsPanel, 4, 166, 140, 18, "Order total")
        Me.InvTotLabel = Mk(Of Label)(Me.TotalsPanel, 146, 164, 136, 18)
        Me.InvTotLabel.BorderStyle = BorderStyle.FixedSingle
        Me.InvTotLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label144 = Mk(Of Label)(Me.TotalsPanel, 4, 186, 140, 18, "Part paid")
        Me.PartPaidLabel = Mk(Of Label)(Me.TotalsPanel, 146, 184, 136, 18)
        Me.PartPaidLabel.BorderStyle = BorderStyle.FixedSingle
        Me.PartPaidLabel.TextAlign = ContentAlignment.MiddleRight
        Me.Label145 = Mk(Of Label)(Me.TotalsPanel, 4, 206, 140, 18, "Outstanding")
        Me.OStandingLabel = Mk(Of Label)(Me.TotalsPanel, 146, 204, 136, 18)
        Me.OStandingLabel.BorderStyle = BorderStyle.FixedSingle
        Me.OStandingLabel.TextAlign = ContentAlignment.MiddleRight
        Me.ReturnBut = Mk(Of Button)(Me.TotalsPanel, 4, 226, 278, 26, "Return", "Go back to the order buttons.")
        Me.ReturnBut.FlatStyle = FlatStyle.Flat
        Me.ReturnBut.Visible = False
        Me.HotKeyPanel = Mk(Of Panel)(Me, 0, 460, 716, 209)
        Me.HotKeyPanel.BorderStyle = BorderStyle.FixedSingle
        Me.HotKeyPanel.Visible = False
        Me.m1 = HotKey(Me.HotKeyPanel, 2, 2, 76, 38, "1")
        Me.m2 = HotKey(Me.HotKeyPanel, 2, 42, 76, 38, "2")
        Me.m3 = HotKey(Me.HotKeyPanel, 2, 82, 76, 38, "3")
        Me.m4 = HotKey(Me.HotKeyPanel, 2, 122, 76, 38, "4")
        Me.HotkeyExit = Mk(Of Button)(Me.HotKeyPanel, 2, 164, 76, 40, "Hide")
        Me.b1 = HotKey(Me.HotKeyPanel, 82, 2, 61, 49, "1") : Me.b2 = HotKey(Me.HotKeyPanel, 145, 2, 61, 49, "2") : Me.b3 = HotKey(Me.HotKeyPanel, 208, 2, 61, 49, "3") : Me.b4 = HotKey(Me.HotKeyPanel, 271, 2, 61, 49, "4") : Me.b5 = HotKey(Me.HotKeyPanel, 334, 2, 61, 49, "5")
        Me.b6 = HotKey(Me.HotKeyPanel, 397, 2, 61, 49, "6") : Me.b7 = HotKey(Me.HotKeyPanel, 460, 2, 61, 49, "7") : Me.b8 = HotKey(Me.HotKeyPanel, 523, 2, 61, 49, "8") : Me.b9 = HotKey(Me.HotKeyPanel, 586, 2, 61, 49, "9") : Me.b10 = HotKey(Me.HotKeyPanel, 649, 2, 61, 49, "10")
        Me.b11 = HotKey(Me.HotKeyPanel, 82, 53, 61, 49, "11") : Me.b12 = HotKey(Me.HotKeyPanel, 145, 53, 61, 49, "12") : Me.b13 = HotKey(Me.HotKeyPanel, 208, 53, 61, 49, "13") : Me.b14 = HotKey(Me.HotKeyPanel, 271, 53, 61, 49, "14") : Me.b15 = HotKey(Me.HotKeyPanel, 334, 53, 61, 49, "15")
        Me.b16 = HotKey(Me.HotKeyPanel, 397, 53, 61, 49, "16") : Me.b17 = HotKey(Me.HotKeyPanel, 460, 53, 61, 49, "17") : Me.b18 = HotKey(Me.HotKeyPanel, 523, 53, 61, 49, "18") : Me.b19 = HotKey(Me.HotKeyPanel, 586, 53, 61, 49, "19") : Me.b20 = HotKey(Me.HotKeyPanel, 649, 53, 61, 49, "20")
        Me.b21 = HotKey(Me.HotKeyPanel, 82, 104, 61, 49, "21") : Me.b22 = HotKey(Me.HotKeyPanel, 145, 104, 61, 49, "22") : Me.b23 = HotKey(Me.HotKeyPanel, 208, 104, 61, 49, "23") : Me.b24 = HotKey(Me.HotKeyPanel, 271, 104, 61, 49, "24") : Me.b25 = HotKey(Me.HotKeyPanel, 334, 104, 61, 49, "25")
        Me.b26 = HotKey(Me.HotKeyPanel, 397, 104, 61, 49, "26") : Me.b27 = HotKey(Me.HotKeyPanel, 460, 104, 61, 49, "27") : Me.b28 = HotKey(Me.HotKeyPanel, 523, 104, 61, 49, "28") : Me.b29 = HotKey(Me.HotKeyPanel, 586, 104, 61, 49, "29") : Me.b30 = HotKey(Me.HotKeyPanel, 649, 104, 61, 49, "30")
        Me.b31 = HotKey(Me.HotKeyPanel, 82, 155, 61, 49, "31") : Me.b32 = HotKey(Me.HotKeyPanel, 145, 155, 61, 49, "32") : Me.b33 = HotKey(Me.HotKeyPanel, 208, 155, 61, 49, "33") : Me.b34 = HotKey(Me.HotKeyPanel, 271, 155, 61, 49, "34") : Me.b35 = HotKey(Me.HotKeyPanel, 334, 155, 61, 49, "35")
        Me.b36 = HotKey(Me.HotKeyPanel, 397, 155, 61, 49, "36") : Me.b37 = HotKey(Me.HotKeyPanel, 460, 155, 61, 49, "37") : Me.b38 = HotKey(Me.HotKeyPanel, 523, 155, 61, 49, "38") : Me.b39 = HotKey(Me.HotKeyPanel, 586, 155, 61, 49, "39") : Me.b40 = HotKey(Me.HotKeyPanel, 649, 155, 61, 49, "40")
        Me.StockPanel = Mk(Of Panel)(Me, 0, 52, 1008, 175, "", "Stock mode: find, scan and add parts to the order.")
        Me.StockPanel.Visible = False
        Me.FileListBox = Mk(Of Microsoft.VisualBasic.Compatibility.VB6.FileListBox)(Me.StockPanel, 64, 4, 152, 164)
        Me.FileListBox.Visible = False
        Me.Label90 = Mk(Of Label)(Me.StockPanel, 4, 7, 58, 16, "Stock File")
        Me.fileBox = Mk(Of TextBox)(Me.StockPanel, 64, 4, 150, 20, "", "The stock file; click to pick another (F5).")
        Me.Label85 = Mk(Of Label)(Me.StockPanel, 222, 7, 40, 16, "Part")
        Me.ScanBox = Mk(Of TextBox)(Me.StockPanel, 264, 4, 200, 20, "", "Type or scan a part number.  = Find, + Refind, # Scan.")
        Me.OkScanBut = Mk(Of Button)(Me.StockPanel, 468, 2, 64, 24, "&Select", "Add the part or run the search (Enter).")
        Me.FindCk = Mk(Of RadioButton)(Me.StockPanel, 536, 5, 62, 18, "Find =", "Find parts whose ticked fields hold the text.")
        Dim scan As RadioButton = Mk(Of RadioButton)(Me.StockPanel, 600, 5, 64, 18, "Scan #", "Scan or type a part number to add it (F6).")
        scan.Checked = True
        Me.ScanCk = scan
        Me.RefindCK = Mk(Of RadioButton)(Me.StockPanel, 666, 5, 78, 18, "Refind +", "Search again within the parts listed.")
        Me.ListSizeSmBut = Mk(Of Button)(Me.StockPanel, 746, 2, 70, 24, "Small List", "Make the parts list small (Ctrl+Up).")
        Me.ListSizeSmBut.Visible = False
        Me.ListSizeLgBut = Mk(Of Button)(Me.StockPanel, 820, 2, 70, 24, "Full List", "Make the parts list full size (Ctrl+Down).")
        Me.Label86 = Mk(Of Label)(Me.StockPanel, 894, 7, 110, 16, "F5 File   F6 Scan")
        Me.PartsList = Mk(Of ListView)(Me.StockPanel, 0, 30, 716, 145, "", "Double click or Enter adds a part; right click edits it; click a heading to sort.")
        Me.PartsList.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom
        Me.PartsList.View = View.Details
        Me.PartsList.VirtualMode = True
        Me.PartsList.FullRowSelect = True
        Me.PartsList.HideSelection = False
        Me.PartsList.MultiSelect = False
        Me.recnum = ColHead(" Rec", 50)
        Me.Part = ColHead("*Part Number", 130)
        Me.des = ColHead("      Part Description", 320)
        Me.catalogue = ColHead(" Catalogue", 110)
        Me.Price = ColHead(" Buy Price", 80)
        Me.PartsList.Columns.AddRange(New ColumnHeader() {Me.recnum, Me.Part, Me.des, Me.catalogue, Me.Price})
        Me.Label113 = Mk(Of Label)(Me.StockPanel, 722, 34, 70, 16, "Stock")
        Me.stocklabel = Mk(Of Label)(Me.StockPanel, 794, 32, 64, 20)
        Me.stocklabel.BorderStyle = BorderStyle.Fixed3D
        Me.stocklabel.BackColor = Color.White
        Me.Label128 = Mk(Of Label)(Me.StockPanel, 862, 34, 70, 16, "On Order")
        Me.onOrderLabel = Mk(Of Label)(Me.StockPanel, 934, 32, 64, 20)
        Me.onOrderLabel.BorderStyle = BorderStyle.Fixed3D
        Me.onOrderLabel.BackColor = Color.White
        Me.Label119 = Mk(Of Label)(Me.StockPanel, 722, 56, 70, 16, "Back Order")
        Me.BOrderLabel = Mk(Of Label)(Me.StockPanel, 794, 54, 64, 20)
        Me.BOrderLabel.BorderStyle = BorderStyle.Fixed3D
        Me.BOrderLabel.BackColor = Color.White
        Me.Label115 = Mk(Of Label)(Me.StockPanel, 862, 56, 70, 16, "Re Order")
        Me.reorderLabel = Mk(Of Label)(Me.StockPanel, 934, 54, 64, 20)
        Me.reorderLabel.BorderStyle = BorderStyle.Fixed3D
        Me.reorderLabel.BackColor = Color.White
        Me.Label117 = Mk(Of Label)(Me.StockPanel, 722, 78, 70, 16, "Bin")
        Me.binLabel = Mk(Of Label)(Me.StockPanel, 794, 76, 64, 20)
        Me.binLabel.BorderStyle = BorderStyle.Fixed3D
        Me.binLabel.BackColor = Color.White
        Me.Label150 = Mk(Of Label)(Me.StockPanel, 862, 78, 70, 16, "Per Pack")
        Me.packLabel = Mk(Of Label)(Me.StockPanel, 934, 76, 64, 20)
        Me.packLabel.BorderStyle = BorderStyle.Fixed3D
        Me.packLabel.BackColor = Color.White
        Me.Label121 = Mk(Of Label)(Me.StockPanel, 722, 100, 70, 16, "Date")
        Me.DateLabel = Mk(Of Label)(Me.StockPanel, 794, 98, 64, 20)
        Me.DateLabel.BorderStyle = BorderStyle.Fixed3D
        Me.DateLabel.BackColor = Color.White
        Me.showPictBut = Mk(Of Button)(Me.StockPanel, 722, 124, 68, 26, "Picture", "Show the part's picture (yellow when it has one).")
        Me.PEditBut = Mk(Of Button)(Me.StockPanel, 792, 124, 68, 26, "Edit Part")
        Me.PAddBut = Mk(Of Button)(Me.StockPanel, 862, 124, 68, 26, "Add Part")
        Me.salesBut = Mk(Of Button)(Me.StockPanel, 932, 124, 68, 26, "Sales")
        Me.EditTopPanel = Mk(Of Panel)(Me, 0, 52, 1008, 172, "", "The order header: click a box to edit.")
        Me.Label81 = Mk(Of Label)(Me.EditTopPanel, 6, 9, 70, 16, "Name")
        Me.namebox = Mk(Of TextBox)(Me.EditTopPanel, 78, 6, 260, 20, "", "Supplier name for this order.")
        Me.Label92 = Mk(Of Label)(Me.EditTopPanel, 6, 31, 70, 16, "First")
        Me.firstBox = Mk(Of TextBox)(Me.EditTopPanel, 78, 28, 260, 20, "", "First name of the person to deal with.")
        Me.Label89 = Mk(Of Label)(Me.EditTopPanel, 6, 53, 70, 16, "Contact")
        Me.contactBox = Mk(Of TextBox)(Me.EditTopPanel, 78, 50, 260, 20, "", "Contact for this order.")
        Me.Label93 = Mk(Of Label)(Me.EditTopPanel, 6, 75, 70, 16, "Address")
        Me.addBox = Mk(Of TextBox)(Me.EditTopPanel, 78, 72, 260, 20, "", "Street address (main or delivery, as ticked).")
        Me.Label94 = Mk(Of Label)(Me.EditTopPanel, 6, 97, 70, 16, "City")
        Me.CityBox = Mk(Of TextBox)(Me.EditTopPanel, 78, 94, 260, 20, "", "City; a known city fills in the post code.")
        Me.Label110 = Mk(Of Label)(Me.EditTopPanel, 6, 119, 70, 16, "Post code")
        Me.PostBox = Mk(Of TextBox)(Me.EditTopPanel, 78, 116, 80, 20, "", "Post code.")
        Me.addPanel = Mk(Of Panel)(Me.EditTopPanel, 164, 113, 176, 24)
        Me.MainAddCk = Mk(Of RadioButton)(Me.addPanel, 2, 3, 80, 18, "Main", "Show and edit the main address.")
        Me.DeliveryCk = Mk(Of RadioButton)(Me.addPanel, 86, 3, 86, 18, "Delivery", "Show and edit the delivery address.")
        Me.Label95 = Mk(Of Label)(Me.EditTopPanel, 346, 9, 66, 16, "Phone")
        Me.PhBox = Mk(Of TextBox)(Me.EditTopPanel, 414, 6, 160, 20, "", "Phone number; double click to dial.")
        Me.Label97 = Mk(Of Label)(Me.EditTopPanel, 346, 31, 66, 16, "Fax")
        Me.FaxBox = Mk(Of TextBox)(Me.EditTopPanel, 414, 28, 160, 20, "", "Fax number.")
        Me.Label96 = Mk(Of Label)(Me.EditTopPanel, 346, 53, 66, 16, "Mobile")
        Me.MobBox = Mk(Of TextBox)(Me.EditTopPanel, 414, 50, 160, 20, "", "Mobile number; double click to dial.")
        Me.Label103 = Mk(Of Label)(Me.EditTopPanel, 346, 75, 66, 16, "Tax No.")
        Me.STaxBox = Mk(Of TextBox)(Me.EditTopPanel, 414, 72, 160, 20, "", "Supplier tax number; when set, added parts get no tax code.")
        Me.OrderL = Mk(Of Label)(Me.EditTopPanel, 346, 97, 66, 16, "Order No.")
        Me.OrdBox = Mk(Of TextBox)(Me.EditTopPanel, 414, 94, 160, 20, "", "Order reference.")
        Me.JobL = Mk(Of Label)(Me.EditTopPanel, 346, 119, 66, 16, "Job No.")
        Me.jobBox = Mk(Of TextBox)(Me.EditTopPanel, 414, 116, 160, 20, "", "Job number.")
        Me.SpareL = Mk(Of Label)(Me.EditTopPanel, 580, 9, 60, 16, "")
        Me.SpareBox = Mk(Of TextBox)(Me.EditTopPanel, 642, 6, 148, 20, "", "Spare field, named in the setup.")
        Me.CodeL = Mk(Of Label)(Me.EditTopPanel, 580, 31, 60, 16, "")
        Me.CodeBox = Mk(Of TextBox)(Me.EditTopPanel, 642, 28, 148, 20, "", "Code field, named in the setup.")
        Me.Label108 = Mk(Of Label)(Me.EditTopPanel, 580, 53, 60, 16, "Date")
        Me.DayBox = Mk(Of TextBox)(Me.EditTopPanel, 642, 50, 28, 20, "", "Order day (dd).")
        Me.DayBox.MaxLength = 2
        Me.MonBox = Mk(Of TextBox)(Me.EditTopPanel, 672, 50, 28, 20, "", "Order month (mm).")
        Me.MonBox.MaxLength = 2
        Me.YearBox = Mk(Of TextBox)(Me.EditTopPanel, 702, 50, 44, 20, "", "Order year (yyyy).")
        Me.YearBox.MaxLength = 4
        Me.Label104 = Mk(Of Label)(Me.EditTopPanel, 580, 75, 60, 16, "Created")
        Me.CrDateBox = Mk(Of TextBox)(Me.EditTopPanel, 642, 72, 80, 20, "", "Date the order was created, DD-MM-YYYY.")
        Me.CrDateBox.MaxLength = 10
        Me.Label105 = Mk(Of Label)(Me.EditTopPanel, 580, 97, 60, 16, "Aged")
        Me.AgeBox = Mk(Of TextBox)(Me.EditTopPanel, 642, 94, 24, 20, "", "D = term counts from the order day, M = from month end.")
        Me.AgeBox.MaxLength = 1
        Me.Label106 = Mk(Of Label)(Me.EditTopPanel, 668, 97, 38, 16, "Term")
        Me.TermBox = Mk(Of TextBox)(Me.EditTopPanel, 708, 94, 36, 20, "", "Payment term in days (at least 5).")
        Me.TermBox.MaxLength = 3
        Me.Label107 = Mk(Of Label)(Me.EditTopPanel, 580, 119, 60, 16, "Staff")
        Me.StaffBox = Mk(Of TextBox)(Me.EditTopPanel, 642, 116, 28, 20, "", "Staff number, 1 to 50.")
        Me.StaffBox.MaxLength = 2
        Me.salespL = Mk(Of Label)(Me.EditTopPanel, 674, 119, 118, 16, "Staff =")
        Me.StatPanel = Mk(Of Panel)(Me.EditTopPanel, 796, 4, 208, 100)
        Me.StatPanel.BorderStyle = BorderStyle.FixedSingle
        Me.OrdCk = Mk(Of RadioButton)(Me.StatPanel, 4, 1, 200, 16, "Ordered Parts", "Status: parts ordered, not yet filled.")
        Me.SuppCk = Mk(Of RadioButton)(Me.StatPanel, 4, 17, 200, 16, "Supplied Only", "Status: parts supplied and added to stock, not sent to creditors.")
        Me.FilledCk = Mk(Of RadioButton)(Me.StatPanel, 4, 33, 200, 16, "Finalised Order", "Status: finalised, without sending to the creditors.")
        Me.ReturnCk = Mk(Of RadioButton)(Me.StatPanel, 4, 49, 200, 16, "Return Action", "Status: goods being returned to the supplier.")
        Me.RetDoneCk = Mk(Of RadioButton)(Me.StatPanel, 4, 65, 200, 16, "Return Credited", "Status: the return has been credited.")
        Me.PAck = Mk(Of RadioButton)(Me.StatPanel, 4, 81, 200, 16, "Price/Availability", "Status: price and availability enquiry only.")
        Me.YesPrintedCk = Mk(Of CheckBox)(Me.EditTopPanel, 796, 110, 100, 18, "Printed", "Ticked once the order has been printed.")
        Me.YesEmailedCk = Mk(Of CheckBox)(Me.EditTopPanel, 900, 110, 100, 18, "Emailed", "Ticked once the order has been emailed.")
        Me.ActLable = Mk(Of Label)(Me.EditTopPanel, 796, 104, 208, 16)
        Me.TypeLabel = Mk(Of Label)(Me.EditTopPanel, 796, 144, 208, 24, "", "The order status.")
        Me.TypeLabel.Font = bold
        Me.TypeLabel.TextAlign = ContentAlignment.MiddleCenter
        Me.Label102 = Mk(Of Label)(Me, 0, 227, 24, 20, "No.")
        Me.Label102.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label102.TextAlign = ContentAlignment.MiddleLeft
        Me.Label98 = Mk(Of Label)(Me, 24, 227, 390, 20, " Part Number     Description")
        Me.Label98.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label98.TextAlign = ContentAlignment.MiddleLeft
        Me.Label99 = Mk(Of Label)(Me, 414, 227, 80, 20, " Total Cost")
        Me.Label99.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label99.TextAlign = ContentAlignment.MiddleLeft
        Me.Label100 = Mk(Of Label)(Me, 494, 227, 44, 20, " Tax %")
        Me.Label100.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label100.TextAlign = ContentAlignment.MiddleLeft
        Me.Label101 = Mk(Of Label)(Me, 538, 227, 66, 20, "     Quantity")
        Me.Label101.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label101.TextAlign = ContentAlignment.MiddleLeft
        Me.Label111 = Mk(Of Label)(Me, 604, 227, 66, 20, " Received")
        Me.Label111.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label111.TextAlign = ContentAlignment.MiddleLeft
        Me.Label112 = Mk(Of Label)(Me, 700, 227, 16, 20, "")
        Me.Label112.BackColor = Color.FromArgb(193, 153, 98)
        Me.Label112.TextAlign = ContentAlignment.MiddleLeft
        Me.AllBut = Mk(Of Button)(Me, 670, 226, 30, 22, "ALL", "Fill the empty Received boxes with ALL (all supplied) or 0.")
        Me.invBotPanel = Mk(Of Panel)(Me, 0, 247, 716, 422)
        Me.invBotPanel.BorderStyle = BorderStyle.FixedSingle
        Me.invBotPanel.AutoScroll = True
        Me.Label1 = RowNo(1) : Me.TextBox1 = Cell(1, 0) : Me.TextBox81 = Cell(1, 1) : Me.TextBox161 = Cell(1, 2) : Me.TextBox241 = Cell(1, 3) : Me.TextBox321 = Cell(1, 4)
        Me.Label2 = RowNo(2) : Me.TextBox2 = Cell(2, 0) : Me.TextBox82 = Cell(2, 1) : Me.TextBox162 = Cell(2, 2) : Me.TextBox242 = Cell(2, 3) : Me.TextBox322 = Cell(2, 4)
        Me.Label3 = RowNo(3) : Me.TextBox3 = Cell(3, 0) : Me.TextBox83 = Cell(3, 1) : Me.TextBox163 = Cell(3, 2) : Me.TextBox243 = Cell(3, 3) : Me.TextBox323 = Cell(3, 4)
        Me.Label4 = RowNo(4) : Me.TextBox4 = Cell(4, 0) : Me.TextBox84 = Cell(4, 1) : Me.TextBox164 = Cell(4, 2) : Me.TextBox244 = Cell(4, 3) : Me.TextBox324 = Cell(4, 4)
        Me.Label5 = RowNo(5) : Me.TextBox5 = Cell(5, 0) : Me.TextBox85 = Cell(5, 1) : Me.TextBox165 = Cell(5, 2) : Me.TextBox245 = Cell(5, 3) : Me.TextBox325 = Cell(5, 4)
        Me.Label6 = RowNo(6) : Me.TextBox6 = Cell(6, 0) : Me.TextBox86 = Cell(6, 1) : Me.TextBox166 = Cell(6, 2) : Me.TextBox246 = Cell(6, 3) : Me.TextBox326 = Cell(6, 4)
        Me.Label7 = RowNo(7) : Me.TextBox7 = Cell(7, 0) : Me.TextBox87 = Cell(7, 1) : Me.TextBox167 = Cell(7, 2) : Me.TextBox247 = Cell(7, 3) : Me.TextBox327 = Cell(7, 4)
        Me.Label8 = RowNo(8) : Me.TextBox8 = Cell(8, 0) : Me.TextBox88 = Cell(8, 1) : Me.TextBox168 = Cell(8, 2) : Me.TextBox248 = Cell(8, 3) : Me.TextBox328 = Cell(8, 4)
        Me.Label9 = RowNo(9) : Me.TextBox9 = Cell(9, 0) : Me.TextBox89 = Cell(9, 1) : Me.TextBox169 = Cell(9, 2) : Me.TextBox249 = Cell(9, 3) : Me.TextBox329 = Cell(9, 4)
        Me.Label10 = RowNo(10) : Me.TextBox10 = Cell(10, 0) : Me.TextBox90 = Cell(10, 1) : Me.TextBox170 = Cell(10, 2) : Me.TextBox250 = Cell(10, 3) : Me.TextBox330 = Cell(10, 4)
        Me.Label11 = RowNo(11) : Me.TextBox11 = Cell(11, 0) : Me.TextBox91 = Cell(11, 1) : Me.TextBox171 = Cell(11, 2) : Me.TextBox251 = Cell(11, 3) : Me.TextBox331 = Cell(11, 4)
        Me.Label12 = RowNo(12) : Me.TextBox12 = Cell(12, 0) : Me.TextBox92 = Cell(12, 1) : Me.TextBox172 = Cell(12, 2) : Me.TextBox252 = Cell(12, 3) : Me.TextBox332 = Cell(12, 4)
        Me.Label13 = RowNo(13) : Me.TextBox13 = Cell(13, 0) : Me.TextBox93 = Cell(13, 1) : Me.TextBox173 = Cell(13, 2) : Me.TextBox253 = Cell(13, 3) : Me.TextBox333 = Cell(13, 4)
        Me.Label14 = RowNo(14) : Me.TextBox14 = Cell(14, 0) : Me.TextBox94 = Cell(14, 1) : Me.TextBox174 = Cell(14, 2) : Me.TextBox254 = Cell(14, 3) : Me.TextBox334 = Cell(14, 4)
        Me.Label15 = RowNo(15) : Me.TextBox15 = Cell(15, 0) : Me.TextBox95 = Cell(15, 1) : Me.TextBox175 = Cell(15, 2) : Me.TextBox255 = Cell(15, 3) : Me.TextBox335 = Cell(15, 4)
        Me.Label16 = RowNo(16) : Me.TextBox16 = Cell(16, 0) : Me.TextBox96 = Cell(16, 1) : Me.TextBox176 = Cell(16, 2) : Me.TextBox256 = Cell(16, 3) : Me.TextBox336 = Cell(16, 4)
        Me.Label17 = RowNo(17) : Me.TextBox17 = Cell(17, 0) : Me.TextBox97 = Cell(17, 1) : Me.TextBox177 = Cell(17, 2) : Me.TextBox257 = Cell(17, 3) : Me.TextBox337 = Cell(17, 4)
        Me.Label18 = RowNo(18) : Me.TextBox18 = Cell(18, 0) : Me.TextBox98 = Cell(18, 1) : Me.TextBox178 = Cell(18, 2) : Me.TextBox258 = Cell(18, 3) : Me.TextBox338 = Cell(18, 4)
        Me.Label19 = RowNo(19) : Me.TextBox19 = Cell(19, 0) : Me.TextBox99 = Cell(19, 1) : Me.TextBox179 = Cell(19, 2) : Me.TextBox259 = Cell(19, 3) : Me.TextBox339 = Cell(19, 4)
        Me.Label20 = RowNo(20) : Me.TextBox20 = Cell(20, 0) : Me.TextBox100 = Cell(20, 1) : Me.TextBox180 = Cell(20, 2) : Me.TextBox260 = Cell(20, 3) : Me.TextBox340 = Cell(20, 4)
        Me.Label21 = RowNo(21) : Me.TextBox21 = Cell(21, 0) : Me.TextBox101 = Cell(21, 1) : Me.TextBox181 = Cell(21, 2) : Me.TextBox261 = Cell(21, 3) : Me.TextBox341 = Cell(21, 4)
        Me.Label22 = RowNo(22) : Me.TextBox22 = Cell(22, 0) : Me.TextBox102 = Cell(22, 1) : Me.TextBox182 = Cell(22, 2) : Me.TextBox262 = Cell(22, 3) : Me.TextBox342 = Cell(22, 4)
        Me.Label23 = RowNo(23) : Me.TextBox23 = Cell(23, 0) : Me.TextBox103 = Cell(23, 1) : Me.TextBox183 = Cell(23, 2) : Me.TextBox263 = Cell(23, 3) : Me.TextBox343 = Cell(23, 4)
        Me.Label24 = RowNo(24) : Me.TextBox24 = Cell(24, 0) : Me.TextBox104 = Cell(24, 1) : Me.TextBox184 = Cell(24, 2) : Me.TextBox264 = Cell(24, 3) : Me.TextBox344 = Cell(24, 4)
        Me.Label25 = RowNo(25) : Me.TextBox25 = Cell(25, 0) : Me.TextBox105 = Cell(25, 1) : Me.TextBox185 = Cell(25, 2) : Me.TextBox265 = Cell(25, 3) : Me.TextBox345 = Cell(25, 4)
        Me.Label26 = RowNo(26) : Me.TextBox26 = Cell(26, 0) : Me.TextBox106 = Cell(26, 1) : Me.TextBox186 = Cell(26, 2) : Me.TextBox266 = Cell(26, 3) : Me.TextBox346 = Cell(26, 4)
        Me.Label27 = RowNo(27) : Me.TextBox27 = Cell(27, 0) : Me.TextBox107 = Cell(27, 1) : Me.TextBox187 = Cell(27, 2) : Me.TextBox267 = Cell(27, 3) : Me.TextBox347 = Cell(27, 4)
        Me.Label28 = RowNo(28) : Me.TextBox28 = Cell(28, 0) : Me.TextBox108 = Cell(28, 1) : Me.TextBox188 = Cell(28, 2) : Me.TextBox268 = Cell(28, 3) : Me.TextBox348 = Cell(28, 4)
        Me.Label29 = RowNo(29) : Me.TextBox29 = Cell(29, 0) : Me.TextBox109 = Cell(29, 1) : Me.TextBox189 = Cell(29, 2) : Me.TextBox269 = Cell(29, 3) : Me.TextBox349 = Cell(29, 4)
        Me.Label30 = RowNo(30) : Me.TextBox30 = Cell(30, 0) : Me.TextBox110 = Cell(30, 1) : Me.TextBox190 = Cell(30, 2) : Me.TextBox270 = Cell(30, 3) : Me.TextBox350 = Cell(30, 4)
        Me.Label31 = RowNo(31) : Me.TextBox31 = Cell(31, 0) : Me.TextBox111 = Cell(31, 1) : Me.TextBox191 = Cell(31, 2) : Me.TextBox271 = Cell(31, 3) : Me.TextBox351 = Cell(31, 4)
        Me.TextBox32 = Cell(32, 0) : Me.TextBox112 = Cell(32, 1) : Me.TextBox192 = Cell(32, 2) : Me.TextBox272 = Cell(32, 3) : Me.TextBox352 = Cell(32, 4)
        Me.TextBox33 = Cell(33, 0) : Me.TextBox113 = Cell(33, 1) : Me.TextBox193 = Cell(33, 2) : Me.TextBox273 = Cell(33, 3) : Me.TextBox353 = Cell(33, 4)
        Me.TextBox34 = Cell(34, 0) : Me.TextBox114 = Cell(34, 1) : Me.TextBox194 = Cell(34, 2) : Me.TextBox274 = Cell(34, 3) : Me.TextBox354 = Cell(34, 4)
        Me.TextBox35 = Cell(35, 0) : Me.TextBox115 = Cell(35, 1) : Me.TextBox195 = Cell(35, 2) : Me.TextBox275 = Cell(35, 3) : Me.TextBox355 = Cell(35, 4)
        Me.TextBox36 = Cell(36, 0) : Me.TextBox116 = Cell(36, 1) : Me.TextBox196 = Cell(36, 2) : Me.TextBox276 = Cell(36, 3) : Me.TextBox356 = Cell(36, 4)
        Me.TextBox37 = Cell(37, 0) : Me.TextBox117 = Cell(37, 1) : Me.TextBox197 = Cell(37, 2) : Me.TextBox277 = Cell(37, 3) : Me.TextBox357 = Cell(37, 4)
        Me.TextBox38 = Cell(38, 0) : Me.TextBox118 = Cell(38, 1) : Me.TextBox198 = Cell(38, 2) : Me.TextBox278 = Cell(38, 3) : Me.TextBox358 = Cell(38, 4)
        Me.TextBox39 = Cell(39, 0) : Me.TextBox119 = Cell(39, 1) : Me.TextBox199 = Cell(39, 2) : Me.TextBox279 = Cell(39, 3) : Me.TextBox359 = Cell(39, 4)
        Me.TextBox40 = Cell(40, 0) : Me.TextBox120 = Cell(40, 1) : Me.TextBox200 = Cell(40, 2) : Me.TextBox280 = Cell(40, 3) : Me.TextBox360 = Cell(40, 4)
        Me.Label41 = RowNo(41) : Me.TextBox41 = Cell(41, 0) : Me.TextBox121 = Cell(41, 1) : Me.TextBox201 = Cell(41, 2) : Me.TextBox281 = Cell(41, 3) : Me.TextBox361 = Cell(41, 4)
        Me.Label42 = RowNo(42) : Me.TextBox42 = Cell(42, 0) : Me.TextBox122 = Cell(42, 1) : Me.TextBox202 = Cell(42, 2) : Me.TextBox282 = Cell(42, 3) : Me.TextBox362 = Cell(42, 4)
        Me.Label43 = RowNo(43) : Me.TextBox43 = Cell(43, 0) : Me.TextBox123 = Cell(43, 1) : Me.TextBox203 = Cell(43, 2) : Me.TextBox283 = Cell(43, 3) : Me.TextBox363 = Cell(43, 4)
        Me.Label44 = RowNo(44) : Me.TextBox44 = Cell(44, 0) : Me.TextBox124 = Cell(44, 1) : Me.TextBox204 = Cell(44, 2) : Me.TextBox284 = Cell(44, 3) : Me.TextBox364 = Cell(44, 4)
        Me.Label45 = RowNo(45) : Me.TextBox45 = Cell(45, 0) : Me.TextBox125 = Cell(45, 1) : Me.TextBox205 = Cell(45, 2) : Me.TextBox285 = Cell(45, 3) : Me.TextBox365 = Cell(45, 4)
        Me.Label46 = RowNo(46) : Me.TextBox46 = Cell(46, 0) : Me.TextBox126 = Cell(46, 1) : Me.TextBox206 = Cell(46, 2) : Me.TextBox286 = Cell(46, 3) : Me.TextBox366 = Cell(46, 4)
        Me.Label47 = RowNo(47) : Me.TextBox47 = Cell(47, 0) : Me.TextBox127 = Cell(47, 1) : Me.TextBox207 = Cell(47, 2) : Me.TextBox287 = Cell(47, 3) : Me.TextBox367 = Cell(47, 4)
        Me.Label48 = RowNo(48) : Me.TextBox48 = Cell(48, 0) : Me.TextBox128 = Cell(48, 1) : Me.TextBox208 = Cell(48, 2) : Me.TextBox288 = Cell(48, 3) : Me.TextBox368 = Cell(48, 4)
        Me.Label49 = RowNo(49) : Me.TextBox49 = Cell(49, 0) : Me.TextBox129 = Cell(49, 1) : Me.TextBox209 = Cell(49, 2) : Me.TextBox289 = Cell(49, 3) : Me.TextBox369 = Cell(49, 4)
        Me.Label50 = RowNo(50) : Me.TextBox50 = Cell(50, 0) : Me.TextBox130 = Cell(50, 1) : Me.TextBox210 = Cell(50, 2) : Me.TextBox290 = Cell(50, 3) : Me.TextBox370 = Cell(50, 4)
        Me.Label51 = RowNo(51) : Me.TextBox51 = Cell(51, 0) : Me.TextBox131 = Cell(51, 1) : Me.TextBox211 = Cell(51, 2) : Me.TextBox291 = Cell(51, 3) : Me.TextBox371 = Cell(51, 4)
        Me.Label52 = RowNo(52) : Me.TextBox52 = Cell(52, 0) : Me.TextBox132 = Cell(52, 1) : Me.TextBox212 = Cell(52, 2) : Me.TextBox292 = Cell(52, 3) : Me.TextBox372 = Cell(52, 4)
        Me.Label53 = RowNo(53) : Me.TextBox53 = Cell(53, 0) : Me.TextBox133 = Cell(53, 1) : Me.TextBox213 = Cell(53, 2) : Me.TextBox293 = Cell(53, 3) : Me.TextBox373 = Cell(53, 4)
        Me.Label54 = RowNo(54) : Me.TextBox54 = Cell(54, 0) : Me.TextBox134 = Cell(54, 1) : Me.TextBox214 = Cell(54, 2) : Me.TextBox294 = Cell(54, 3) : Me.TextBox374 = Cell(54, 4)
        Me.Label55 = RowNo(55) : Me.TextBox55 = Cell(55, 0) : Me.TextBox135 = Cell(55, 1) : Me.TextBox215 = Cell(55, 2) : Me.TextBox295 = Cell(55, 3) : Me.TextBox375 = Cell(55, 4)
        Me.Label56 = RowNo(56) : Me.TextBox56 = Cell(56, 0) : Me.TextBox136 = Cell(56, 1) : Me.TextBox216 = Cell(56, 2) : Me.TextBox296 = Cell(56, 3) : Me.TextBox376 = Cell(56, 4)
        Me.Label57 = RowNo(57) : Me.TextBox57 = Cell(57, 0) : Me.TextBox137 = Cell(57, 1) : Me.TextBox217 = Cell(57, 2) : Me.TextBox297 = Cell(57, 3) : Me.TextBox377 = Cell(57, 4)
        Me.Label58 = RowNo(58) : Me.TextBox58 = Cell(58, 0) : Me.TextBox138 = Cell(58, 1) : Me.TextBox218 = Cell(58, 2) : Me.TextBox298 = Cell(58, 3) : Me.TextBox378 = Cell(58, 4)
        Me.Label59 = RowNo(59) : Me.TextBox59 = Cell(59, 0) : Me.TextBox139 = Cell(59, 1) : Me.TextBox219 = Cell(59, 2) : Me.TextBox299 = Cell(59, 3) : Me.TextBox379 = Cell(59, 4)
        Me.Label60 = RowNo(60) : Me.TextBox60 = Cell(60, 0) : Me.TextBox140 = Cell(60, 1) : Me.TextBox220 = Cell(60, 2) : Me.TextBox300 = Cell(60, 3) : Me.TextBox380 = Cell(60, 4)
        Me.Label61 = RowNo(61) : Me.TextBox61 = Cell(61, 0) : Me.TextBox141 = Cell(61, 1) : Me.TextBox221 = Cell(61, 2) : Me.TextBox301 = Cell(61, 3) : Me.TextBox381 = Cell(61, 4)
        Me.Label62 = RowNo(62) : Me.TextBox62 = Cell(62, 0) : Me.TextBox142 = Cell(62, 1) : Me.TextBox222 = Cell(62, 2) : Me.TextBox302 = Cell(62, 3) : Me.TextBox382 = Cell(62, 4)
        Me.Label63 = RowNo(63) : Me.TextBox63 = Cell(63, 0) : Me.TextBox143 = Cell(63, 1) : Me.TextBox223 = Cell(63, 2) : Me.TextBox303 = Cell(63, 3) : Me.TextBox383 = Cell(63, 4)
        Me.Label64 = RowNo(64) : Me.TextBox64 = Cell(64, 0) : Me.TextBox144 = Cell(64, 1) : Me.TextBox224 = Cell(64, 2) : Me.TextBox304 = Cell(64, 3) : Me.TextBox384 = Cell(64, 4)
        Me.Label65 = RowNo(65) : Me.TextBox65 = Cell(65, 0) : Me.TextBox145 = Cell(65, 1) : Me.TextBox225 = Cell(65, 2) : Me.TextBox305 = Cell(65, 3) : Me.TextBox385 = Cell(65, 4)
        Me.Label66 = RowNo(66) : Me.TextBox66 = Cell(66, 0) : Me.TextBox146 = Cell(66, 1) : Me.TextBox226 = Cell(66, 2) : Me.TextBox306 = Cell(66, 3) : Me.TextBox386 = Cell(66, 4)
        Me.Label67 = RowNo(67) : Me.TextBox67 = Cell(67, 0) : Me.TextBox147 = Cell(67, 1) : Me.TextBox227 = Cell(67, 2) : Me.TextBox307 = Cell(67, 3) : Me.TextBox387 = Cell(67, 4)
        Me.Label68 = RowNo(68) : Me.TextBox68 = Cell(68, 0) : Me.TextBox148 = Cell(68, 1) : Me.TextBox228 = Cell(68, 2) : Me.TextBox308 = Cell(68, 3) : Me.TextBox388 = Cell(68, 4)
        Me.Label69 = RowNo(69) : Me.TextBox69 = Cell(69, 0) : Me.TextBox149 = Cell(69, 1) : Me.TextBox229 = Cell(69, 2) : Me.TextBox309 = Cell(69, 3) : Me.TextBox389 = Cell(69, 4)
        Me.Label70 = RowNo(70) : Me.TextBox70 = Cell(70, 0) : Me.TextBox150 = Cell(70, 1) : Me.TextBox230 = Cell(70, 2) : Me.TextBox310 = Cell(70, 3) : Me.TextBox390 = Cell(70, 4)
        Me.Label71 = RowNo(71) : Me.TextBox71 = Cell(71, 0) : Me.TextBox151 = Cell(71, 1) : Me.TextBox231 = Cell(71, 2) : Me.TextBox311 = Cell(71, 3) : Me.TextBox391 = Cell(71, 4)
        Me.Label72 = RowNo(72) : Me.TextBox72 = Cell(72, 0) : Me.TextBox152 = Cell(72, 1) : Me.TextBox232 = Cell(72, 2) : Me.TextBox312 = Cell(72, 3) : Me.TextBox392 = Cell(72, 4)
        Me.Label73 = RowNo(73) : Me.TextBox73 = Cell(73, 0) : Me.TextBox153 = Cell(73, 1) : Me.TextBox233 = Cell(73, 2) : Me.TextBox313 = Cell(73, 3) : Me.TextBox393 = Cell(73, 4)
        Me.Label74 = RowNo(74) : Me.TextBox74 = Cell(74, 0) : Me.TextBox154 = Cell(74, 1) : Me.TextBox234 = Cell(74, 2) : Me.TextBox314 = Cell(74, 3) : Me.TextBox394 = Cell(74, 4)
        Me.Label75 = RowNo(75) : Me.TextBox75 = Cell(75, 0) : Me.TextBox155 = Cell(75, 1) : Me.TextBox235 = Cell(75, 2) : Me.TextBox315 = Cell(75, 3) : Me.TextBox395 = Cell(75, 4)
        Me.Label76 = RowNo(76) : Me.TextBox76 = Cell(76, 0) : Me.TextBox156 = Cell(76, 1) : Me.TextBox236 = Cell(76, 2) : Me.TextBox316 = Cell(76, 3) : Me.TextBox396 = Cell(76, 4)
        Me.Label77 = RowNo(77) : Me.TextBox77 = Cell(77, 0) : Me.TextBox157 = Cell(77, 1) : Me.TextBox237 = Cell(77, 2) : Me.TextBox317 = Cell(77, 3) : Me.TextBox397 = Cell(77, 4)
        Me.Label78 = RowNo(78) : Me.TextBox78 = Cell(78, 0) : Me.TextBox158 = Cell(78, 1) : Me.TextBox238 = Cell(78, 2) : Me.TextBox318 = Cell(78, 3) : Me.TextBox398 = Cell(78, 4)
        Me.Label79 = RowNo(79) : Me.TextBox79 = Cell(79, 0) : Me.TextBox159 = Cell(79, 1) : Me.TextBox239 = Cell(79, 2) : Me.TextBox319 = Cell(79, 3) : Me.TextBox399 = Cell(79, 4)
        Me.Label80 = RowNo(80) : Me.TextBox80 = Cell(80, 0) : Me.TextBox160 = Cell(80, 1) : Me.TextBox240 = Cell(80, 2) : Me.TextBox320 = Cell(80, 3) : Me.TextBox400 = Cell(80, 4)
        Me.OrPan = Mk(Of Panel)(Me, 0, 0, 10, 10)
        Me.OrPan.Visible = False
        Me.BrPan = Mk(Of Panel)(Me, 0, 0, 10, 10)
        Me.BrPan.Visible = False
        Me.GrPan = Mk(Of Panel)(Me, 0, 0, 10, 10)
        Me.GrPan.Visible = False
        Me.botpanel = Mk(Of Panel)(Me, 0, 669, 1008, 27)
        Me.botpanel.Dock = DockStyle.Bottom
        Me.Panel3 = Mk(Of Panel)(Me.botpanel, 0, 0, 1008, 2)
        Me.Panel3.Dock = DockStyle.Top
        Me.Panel3.BackColor = Color.Gray
        Me.Label83 = Mk(Of Label)(Me.botpanel, 4, 7, 40, 16, "Help:")
        Me.helpbox = Mk(Of Label)(Me.botpanel, 46, 4, 956, 20, "", "Point at a button or box to see what it does.  F1 = Help")
        Me.helpbox.BorderStyle = BorderStyle.Fixed3D
        Me.helpbox.BackColor = Color.Gainsboro
        Me.helpbox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.toppanel = Mk(Of Panel)(Me, 0, 0, 1008, 52, "", "Order screen.  F2 View   F3 Stock   F4 Edit   F7 Lines   Esc Exit")
        Me.toppanel.Dock = DockStyle.Top
        Me.toppanel.BackColor = Color.Silver
        Me.invnumLabel = Mk(Of Label)(Me.toppanel, 8, 10, 110, 30, "", "The order number: book prefix and number.")
        Me.invnumLabel.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Bold)
        Me.Label88 = Mk(Of Label)(Me.toppanel, 122, 46, 12, 4)
        Me.Label88.BackColor = Color.DarkGreen
        Me.Label87 = Mk(Of Label)(Me.toppanel, 134, 46, 120, 4)
        Me.Label87.BackColor = Color.DarkGreen
        Me.viewBut = Mk(Of Button)(Me.toppanel, 134, 10, 120, 34, "View  F2", "View the order; an edited order is saved first.")
        Me.editBut = Mk(Of Button)(Me.toppanel, 258, 10, 120, 34, "Edit  F4", "Edit the order header and lines.")
        Me.StockBut = Mk(Of Button)(Me.toppanel, 382, 10, 120, 34, "Stock  F3", "Add parts to the order from the stock book.")
        Me.toplabel = Mk(Of Label)(Me.toppanel, 512, 16, 360, 22, "", "Supplier account number and name.")
        Me.toplabel.Font = bold
        Me.topbutpanel = Mk(Of Panel)(Me.toppanel, 884, 12, 116, 28)
        Me.topbutpanel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.helpBut = Mk(Of Button)(Me.topbutpanel, 0, 0, 28, 28, "?", "Help for the order screen (F1).")
        Me.Tminbut = Mk(Of Button)(Me.topbutpanel, 29, 0, 28, 28, "_", "Minimise the window.")
        Me.tmaxbut = Mk(Of Button)(Me.topbutpanel, 58, 0, 28, 28, "[ ]", "Restore the window to 1024 x 735.")
        Me.texitbut = Mk(Of Button)(Me.topbutpanel, 87, 0, 28, 28, "X", "Save the order and leave the order screen.")
        Me.ResumeLayout(False)
    End Sub

    ' Mono's form takes arrow keys as focus moves even with Ctrl held; as on Windows, those go on
    ' to the KeyDown handler (Ctrl+Right/Left step orders, Ctrl+Down/Up size the part list).
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        Dim key As Keys = keyData And Keys.KeyCode
        If (keyData And Keys.Control) = Keys.Control And key >= Keys.Left And key <= Keys.Down Then Return False
        Return MyBase.ProcessDialogKey(keyData)
    End Function

End Class
