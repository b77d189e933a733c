<%@ WebService Language="VB" CodeBehind="SemanticStyledTextForPasting.asmx.vb" Class="AutoCompleteBindingProblem.ValbeLix.SemanticStyledTextForPasting" %>
