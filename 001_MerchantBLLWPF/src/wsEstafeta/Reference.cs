namespace MerchantBLLWPF.wsEstafeta
{
    using System.Web.Services;
    using System.Web.Services.Protocols;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelCompletedEventHandler(object sender, createLabelCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelExtendedCompletedEventHandler(object sender, createLabelExtendedCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelIndividualCompletedEventHandler(object sender, createLabelIndividualCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelIndividualRCompletedEventHandler(object sender, createLabelIndividualRCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelPlusCompletedEventHandler(object sender, createLabelPlusCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelVolCompletedEventHandler(object sender, createLabelVolCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createLabelVolRCompletedEventHandler(object sender, createLabelVolRCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createSimpleDataAdditionalCompletedEventHandler(object sender, createSimpleDataAdditionalCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createSimpleLabelCompletedEventHandler(object sender, createSimpleLabelCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createSimpleLabelImageCompletedEventHandler(object sender, createSimpleLabelImageCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void createSimpleLabelImageDataCompletedEventHandler(object sender, createSimpleLabelImageDataCompletedEventArgs e);
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0")]
    public delegate void reprintLabelCompletedEventHandler(object sender, reprintLabelCompletedEventArgs e);
}
