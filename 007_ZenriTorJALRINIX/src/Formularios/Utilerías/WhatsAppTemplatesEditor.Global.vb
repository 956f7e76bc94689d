Namespace [Global]
''' <summary>
''' WhatsAppTemplatesEditor.Designer.vb names the hidden-text accessors as `[Global].ag.xxx` (a type named Global, not the
''' Global keyword): the same accessors as a.ag (hidden; a missing one returns its own name).
''' </summary>
Friend Class ag
    Inherits Global.a.ag
End Class
End Namespace
