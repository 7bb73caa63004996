/// <summary>
/// Contract for a configuration object that can render itself as JSON text.
/// </summary>
public interface IAppConfigData {
  string toJsonString();
}
