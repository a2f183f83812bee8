' Lists the result codes the remote service returns; the DataContract name and namespace must
' match the server's for values to deserialize, and a received number without a matching member
' fails.
Imports System.Runtime.Serialization

Namespace Client
<System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "4.0.0.0")>
<DataContract(Name:="ReturnResultEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/Qt.MyClass")>
Public Enum ReturnResultEnum As Integer
    <EnumMember()>
    None = 0
    <EnumMember()>
    Souceed = 1
    <EnumMember()>
    UserCharMinAllowUse = 2
    <EnumMember()>
    Fail = 3
    <EnumMember()>
    VError = 4
    <EnumMember()>
    ThFail = 5
    <EnumMember()>
    UserPasswordError = 6
    <EnumMember()>
    UserNoExist = 7
    <EnumMember()>
    UserTokeFail = 8
    <EnumMember()>
    UserNoAllowLogin = 9
End Enum
End Namespace
