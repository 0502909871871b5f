namespace My
{
  [Microsoft.VisualBasic.CompilerServices.StandardModule]
  [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "10.0.0.0")]
  [global::Microsoft.VisualBasic.HideModuleName]
  internal sealed class MyProject
  {
    private static readonly ThreadSafeObjectProvider<MyComputer> m_ComputerObjectProvider = new ThreadSafeObjectProvider<MyComputer>();
    private static readonly ThreadSafeObjectProvider<MyApplication> m_AppObjectProvider = new ThreadSafeObjectProvider<MyApplication>();
    private static readonly ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider = new ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User>();
    private static readonly ThreadSafeObjectProvider<MyWebServices> m_MyWebServicesObjectProvider = new ThreadSafeObjectProvider<MyWebServices>();
    [global::System.ComponentModel.Design.HelpKeyword("My.Computer")]
    internal static MyComputer Computer
    {
      [global::System.Diagnostics.DebuggerHidden] get
      {
        return m_ComputerObjectProvider.GetInstance;
      }
    }

    [global::System.ComponentModel.Design.HelpKeyword("My.Application")]
    internal static MyApplication Application
    {
      [global::System.Diagnostics.DebuggerHidden] get
      {
        return m_AppObjectProvider.GetInstance;
      }
    }

    [global::System.ComponentModel.Design.HelpKeyword("My.User")]
    internal static global::Microsoft.VisualBasic.ApplicationServices.User User
    {
      [global::System.Diagnostics.DebuggerHidden] get
      {
        return m_UserObjectProvider.GetInstance;
      }
    }

    [global::System.ComponentModel.Design.HelpKeyword("My.WebServices")]
    internal static MyWebServices WebServices
    {
      [global::System.Diagnostics.DebuggerHidden] get
      {
        return m_MyWebServicesObjectProvider.GetInstance;
      }
    }

    [global::Microsoft.VisualBasic.MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal sealed class MyWebServices
    {
      [global::System.Diagnostics.DebuggerHidden]
      [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
      public override bool Equals(object o)
      {
        return base.Equals(global::System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o));
      }

      [global::System.Diagnostics.DebuggerHidden]
      [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
      public override int GetHashCode()
      {
        return base.GetHashCode();
      }

      [global::System.Diagnostics.DebuggerHidden]
      [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
      internal new global::System.Type GetType()
      {
        return typeof(MyWebServices);
      }

      [global::System.Diagnostics.DebuggerHidden]
      [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
      public override string ToString()
      {
        return base.ToString();
      }

      [global::System.Diagnostics.DebuggerHidden]
      private static T Create__Instance__<T>(T instance) where T : new()
      {
        if ((object) instance == null)
          return new T();
        else
          return instance;
      }

      [global::System.Diagnostics.DebuggerHidden]
      private void Dispose__Instance__<T>(ref T instance)
      {
        instance = default(T);
      }

      [global::System.Diagnostics.DebuggerHidden]
      [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
      public MyWebServices()
      {
      }
    }

    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    [global::System.Runtime.InteropServices.ComVisible(false)]
    internal sealed class ThreadSafeObjectProvider<T> where T : new()
    {
      private readonly global::Microsoft.VisualBasic.MyServices.Internal.ContextValue<T> m_Context;
      internal T GetInstance
      {
        [global::System.Diagnostics.DebuggerHidden] get
        {
          T local = this.m_Context.Value;
          if ((object) local == null)
          {
            local = new T();
            this.m_Context.Value = local;
          }
          return local;
        }
      }

      [global::System.Diagnostics.DebuggerHidden]
      [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
      public ThreadSafeObjectProvider() => m_Context = new global::Microsoft.VisualBasic.MyServices.Internal.ContextValue<T>();
    }
  }

  [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "10.0.0.0")]
  [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
  internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer
  {
    [global::System.Diagnostics.DebuggerHidden]
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    public MyComputer()
    {
    }
  }
}
