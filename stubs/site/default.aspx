<%@ Page Language="C#" %>
<%-- Stand-in for the SharePoint page that hosts the web part. As SharePoint's web part manager
     does, it adds the part to the form once the form is initialized (Page.Form is set then).
     Mono's WebPart keeps its child controls out of the page's life cycle (no Load, view state
     or postback events) and cannot render its own frame, so the zone takes the part's children
     over and renders them in the part's place. The zone names its controls, as the part did. --%>
<script runat="server">
    class Zone : PlaceHolder, INamingContainer { }

    void Page_Init(object sender, EventArgs e)
    {
        var part = new Market_Survey_Tool_2011.Survey_FrontEnd { ID = "survey", Country = "DE" };
        var zone = new Zone { ID = "zone" };
        form1.Controls.Add(zone);
        zone.Controls.Add(part);
        var children = new Control[part.Controls.Count];
        part.Controls.CopyTo(children, 0);
        foreach (Control child in children) zone.Controls.Add(child);
        part.Visible = false;
    }
</script>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Market Survey Tool</title>
</head>
<body>
    <form id="form1" runat="server">
    </form>
</body>
</html>
