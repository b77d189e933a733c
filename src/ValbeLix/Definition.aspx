<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Definition.aspx.vb" Inherits="AutoCompleteBindingProblem.ValbeLix.Definition" %>

<!DOCTYPE html>
<html>
<head>
    <title>Definition</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server">
            <Services>
                <asp:ServiceReference Path="SemanticStyledTextForPasting.asmx" />
            </Services>
        </asp:ScriptManager>
        <input type="text" id="StartsWithText" autocomplete="off" oninput="GetSemanticPasteOptions(this.value)" />
        <ul id="SemanticPasteOptions"></ul>
        <script type="text/javascript">
            function GetSemanticPasteOptions(StartsWithText) {
                AutoCompleteBindingProblem.ValbeLix.SemanticStyledTextForPasting.GetSemanticPasteOptions(1, 1, StartsWithText, function (Options) {
                    var List = document.getElementById("SemanticPasteOptions");
                    List.innerHTML = "";
                    for (var i = 0; i < Options.length; i++) {
                        var Item = document.createElement("li");
                        Item.appendChild(document.createTextNode(Options[i].o));
                        List.appendChild(Item);
                    }
                });
            }
        </script>
    </form>
</body>
</html>
